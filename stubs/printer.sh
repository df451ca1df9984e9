#!/usr/bin/env bash
# Stand-in for the printer (a device): a CUPS queue "PDF" on the CUPS-PDF backend, set as the
# default printer. Each printed page lands as a PDF file, by default in the printing user's ~/PDF/.
# Installs cups and printer-driver-cups-pdf where missing and starts cupsd where it is not running;
# a second run changes nothing.
set -e
need=
command -v cupsd >/dev/null || need=cups
[ -e /usr/lib/cups/backend/cups-pdf ] || need="$need printer-driver-cups-pdf"
if [ -n "$need" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 30); do lpstat -r >/dev/null 2>&1 && break; sleep 1; done
lpstat -v PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpstat -d | grep -q ': PDF$' || lpadmin -d PDF
