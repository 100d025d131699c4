#!/bin/bash
# Gives this machine a printer for ReportDesigner5's print tests and example: Debian's CUPS with
# cups-pdf, a queue "PDF" made the default. Each job is written as a PDF to ~/PDF of the user who
# printed (/root/PDF for root; see Out in /etc/cups/cups-pdf.conf). Idempotent; runs as root.
set -e
if ! dpkg -s cups printer-driver-cups-pdf >/dev/null 2>&1; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y cups printer-driver-cups-pdf
fi
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
  /usr/sbin/cupsd
  for i in $(seq 30); do
    lpstat -r 2>/dev/null | grep -q "is running" && break
    sleep 1
  done
fi
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E
lpoptions -d PDF >/dev/null
lpstat -d
