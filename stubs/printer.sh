#!/bin/sh
# Stand-in for a printer: starts CUPS on this machine with a PDF printer (cups-pdf) as the
# default, so that a page printed by the program lands as a PDF in ~/PDF.
# Needs Debian's cups and printer-driver-cups-pdf. Start: sh stubs/printer.sh
set -e
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
for i in $(seq 1 40); do lpstat -r >/dev/null 2>&1 && break; sleep 0.25; done
lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF
