#!/usr/bin/env bash
# Stand-in for the USB drive of 001's automatic backup at exit (Settings ▸ Automatische Back-up). 001 takes the
# drive's name from WMI's caption plus "\" and looks for a drive of that name in DriveInfo, so the drive is mounted
# at "/mnt/usb\" (Mono lists a mount point under its own name) and BILJART_USB='/mnt/usb\' has the WMI stand-in
# report it. The backup goes to "/mnt/usb\\BiljartScorebord-Backup", which MONO_IOMAP=all reads as
# /mnt/usb/BiljartScorebord-Backup: /mnt/usb is a link to the drive, so the files land on it.
# Run as root:
#   bash stubs/usb.sh FOLDER        the drive is FOLDER (a bind mount), with the free space of FOLDER's disk
#   bash stubs/usb.sh FOLDER MB     the drive is a new disk of MB megabytes (an ext2 image FOLDER/usb.img)
#   bash stubs/usb.sh --weg         the drive is taken out
set -e
station='/mnt/usb\'
mountpoint -q "$station" && umount "$station"
rm -f /mnt/usb
[ "$1" = "--weg" ] && exit 0
mkdir -p "$1" "$station"
if [ -n "$2" ]; then
  truncate -s "${2}M" "$1/usb.img"
  mkfs.ext2 -q -F "$1/usb.img"
  mount -o loop "$1/usb.img" "$station"
else
  mount --bind "$1" "$station"
fi
ln -s "$station" /mnt/usb
echo "BILJART_USB='$station'"
