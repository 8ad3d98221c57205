#!/usr/bin/env bash
# Stand-in for the printers: CUPS with the cups-pdf queue "PDF" as the default printer.
# Output lands in ~/PDF.
set -e
command -v cupsd >/dev/null && [ -e /usr/lib/cups/backend/cups-pdf ] ||
  { apt-get update -qq; DEBIAN_FRONTEND=noninteractive apt-get install -y -qq cups printer-driver-cups-pdf; }
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 20); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.5; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF
