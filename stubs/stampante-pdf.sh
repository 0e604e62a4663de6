#!/usr/bin/env bash
# Printer stand-in, not part of the program: a CUPS-PDF queue named PDF, made the default printer,
# so that Stampa writes its pages to a PDF file (in ~/PDF) on a machine with no printer.
# Installs Debian's cups and printer-driver-cups-pdf when missing, then starts cupsd. Run as root.
set -eu
if [ ! -x /usr/sbin/cupsd ] || [ ! -e /usr/lib/cups/backend/cups-pdf ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq cups printer-driver-cups-pdf >/dev/null
fi
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
for _ in $(seq 50); do lpstat -r >/dev/null 2>&1 && break; sleep 0.2; done
lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
echo "Printer PDF ready: print jobs land in ~/PDF"
