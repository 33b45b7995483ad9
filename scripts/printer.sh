#!/bin/bash
# Starts the CUPS scheduler when it is not running and adds the virtual printer PDF (Debian's
# cups-pdf, which writes PDF files to ~/PDF) as the default: Mono's printing needs an installed printer.
set -e
running() { lpstat -r 2>/dev/null | grep -q "is running"; }
running || { cupsd; for i in $(seq 30); do running && break; sleep 1; done; }
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpadmin -d PDF 2>/dev/null
