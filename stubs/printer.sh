#!/bin/sh
# Stand-in for a printer, which this machine lacks: starts Debian's CUPS with the cups-pdf virtual
# printer "PDF" as the default, which writes each job as a PDF into ~/PDF.
set -e
pgrep -x cupsd >/dev/null || cupsd
lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpoptions -d PDF >/dev/null
