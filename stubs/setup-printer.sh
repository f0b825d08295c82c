#!/bin/sh
# Stand-in printer: CUPS with cups-pdf as the default printer. A printed job lands as a PDF in ~/PDF.
# Needs the Debian packages cups and printer-driver-cups-pdf (see README).
pgrep -x cupsd >/dev/null || cupsd
sleep 2
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
