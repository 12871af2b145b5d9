#!/usr/bin/env bash
# Stand-in for the Windows printer: starts CUPS here with a CUPS-PDF printer "PDF" as the default printer; what is
# printed lands as a PDF in ~/PDF (of the user that CUPS runs the job for; for root: /root/PDF or /var/spool/cups-pdf).
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 1 20); do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null
cupsenable PDF; cupsaccept PDF
lpadmin -d PDF
