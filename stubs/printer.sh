#!/usr/bin/env bash
# Stand-in for the Windows printer: starts CUPS here with a CUPS-PDF printer "PDF" as the default printer; what is
# printed lands as a PDF in ~/PDF (of the user that CUPS runs the job for; for root: /root/PDF or /var/spool/cups-pdf).
# A new cupsd may not answer at once, or go again while it starts: each step is tried again until all have taken.
for i in $(seq 1 60); do
  pgrep -x cupsd >/dev/null || cupsd
  if lpstat -r >/dev/null 2>&1; then
    { lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E; } &&
      cupsenable PDF && cupsaccept PDF && lpadmin -d PDF && exit 0
  fi
  sleep 1
done
tail -n 20 /var/log/cups/error_log
exit 1
