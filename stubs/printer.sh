#!/bin/bash
# Stand-in for the printer that 001_DataViewer prints to (File > Print, Print in the print preview):
# Debian's CUPS with printer-driver-cups-pdf. It starts cupsd if it is not running and adds the
# cups-pdf queue "PDF" as the default printer, which Mono's System.Drawing.Printing reaches through
# libcups. Each job is written as a PDF file to the job owner's ~/PDF (/etc/cups/cups-pdf.conf),
# e.g. /root/PDF when the program runs as root. Safe to run again: it only does what is missing.
# The queue is raw: cups-pdf gets the PostScript as the program drew it. Through the driver's PPD,
# CUPS's PostScript filter turns pages 2 and on a quarter when a job asks for landscape (Mono
# asks so, and its pages are landscape already).
set -euo pipefail

if ! lpstat -r 2>/dev/null | grep -q "is running"; then
    mkdir -p /run/cups
    cupsd
    for i in $(seq 1 50); do
        lpstat -r 2>/dev/null | grep -q "is running" && break
        sleep 0.2
    done
fi

if ! lpstat -p PDF >/dev/null 2>&1 || [ -f /etc/cups/ppd/PDF.ppd ]; then
    lpadmin -p PDF -E -v cups-pdf:/ -m raw
fi
if ! lpstat -d 2>/dev/null | grep -q ": PDF$"; then
    lpadmin -d PDF
fi
