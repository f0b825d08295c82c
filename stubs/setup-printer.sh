#!/bin/sh
# Stand-in printer: CUPS with cups-pdf as the default printer. A printed job lands as a PDF in ~/PDF.
# Needs the Debian packages cups and printer-driver-cups-pdf (see README).
# Asks the scheduler itself whether it runs: a cupsd that is being stopped still shows in pgrep.
i=0
until lpstat -r 2>/dev/null | grep -q "scheduler is running"; do
  [ $((i % 5)) -eq 0 ] && cupsd
  [ $i -ge 30 ] && break
  sleep 1; i=$((i + 1))
done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
