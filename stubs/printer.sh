#!/bin/sh
# Printer stand-in: these machines have no printer, and Mono's PrintDocument throws
# InvalidPrinterException without one. This installs CUPS with the cups-pdf driver (Debian's
# cups and printer-driver-cups-pdf), starts cupsd and makes a queue PDF the default printer, so
# that 印刷 on a print form writes its page as a PDF file in ~/PDF. Run it as root before printing.
set -e
if [ ! -x /usr/lib/cups/backend/cups-pdf ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y cups printer-driver-cups-pdf
fi
LC_ALL=C lpstat -r | grep -qx "scheduler is running" || cupsd
sleep 1
lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF
