#!/usr/bin/env bash
# Printer stand-in: Debian's CUPS with the cups-pdf driver is the printer here. Starts cupsd when
# it is not running and adds the queue "PDF" (prints to PDF files) when it is missing, making it
# the default destination when there is none. Running it again changes nothing.
set -eu
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
  cupsd
  for _ in $(seq 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.1; done
fi
lpstat -v PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
lpstat -d 2>/dev/null | grep -q "destination:" || lpadmin -d PDF
