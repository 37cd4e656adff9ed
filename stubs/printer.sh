#!/bin/sh
# Printer stand-in: Debian's cups with the cups-pdf queue PDF as the default printer, so that
# PrintDialog lists a printer and each print becomes a PDF in ~/PDF.
pgrep -x cupsd >/dev/null || cupsd </dev/null >/dev/null 2>&1
i=0
until lpstat -r 2>/dev/null | grep -q 'is running' || [ $i -ge 20 ]; do sleep 0.5; i=$((i + 1)); done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
