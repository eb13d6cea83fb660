#!/bin/bash
# Stand-in for the printer that 001_DataViewer prints to (File > Print, Print in the print preview):
# Debian's CUPS with printer-driver-cups-pdf. It starts cupsd if it is not running and adds the
# cups-pdf queue "PDF" as the default printer, which Mono's System.Drawing.Printing reaches through
# libcups. Each job is written as a PDF file to the job owner's ~/PDF (/etc/cups/cups-pdf.conf),
# e.g. /root/PDF when the program runs as root. Safe to run again: it only does what is missing.
# The queue's PPD (the driver's, plus a pass-through filter line) hands the PostScript to cups-pdf
# as the program drew it: through CUPS's pstops filter, a job that asks for landscape (Mono asks
# so, and its pages are landscape already) comes out with pages 2 and on turned a quarter.
set -euo pipefail

if ! lpstat -r 2>/dev/null | grep -q "is running"; then
    mkdir -p /run/cups
    cupsd
    for i in $(seq 1 50); do
        lpstat -r 2>/dev/null | grep -q "is running" && break
        sleep 0.2
    done
fi

PASS='*cupsFilter: "application/postscript 0 -"'
if ! grep -qsF "$PASS" /etc/cups/ppd/PDF.ppd; then
    ppd=$(mktemp)
    sed "/^\*PCFileName/a $PASS" /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd >"$ppd"
    lpadmin -p PDF -E -v cups-pdf:/ -P "$ppd"
    rm -f "$ppd"
fi
if ! lpstat -d 2>/dev/null | grep -q ": PDF$"; then
    lpadmin -d PDF
fi
