#!/usr/bin/env bash
# Test printers for the NovaUI tests and the print dialogs (installed printers and their trays):
# starts the CUPS scheduler if it is not running and adds "PDF" (default) and "Laser" (a PCL
# laser with Tray 1-4, Manual Feed). Needs the apt packages cups and printer-driver-cups-pdf.
set -euo pipefail
running() { lpstat -r 2>/dev/null | grep -q "is running"; }
running || { cupsd; for i in $(seq 20); do running && break; sleep 0.5; done; }
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpstat -p Laser >/dev/null 2>&1 || lpadmin -p Laser -E -v cups-pdf:/ -m drv:///sample.drv/generpcl.ppd 2>/dev/null
lpadmin -d PDF
