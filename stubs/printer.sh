#!/usr/bin/env bash
# Stand-in printer for 打印: a printer is a device, so no printer is rebuilt here. This sets up
# CUPS with the virtual PDF printer of printer-driver-cups-pdf as the default queue "PDF"; each
# job it gets is written as a PDF file where cups-pdf's Out setting says (~/PDF for root).
# Mono reads the printer list when the first PrintDocument is made: run this before the program.
set -e
if ! command -v cupsd >/dev/null || [ ! -f /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd ]; then
    apt-get install -y cups printer-driver-cups-pdf
fi
pgrep -x cupsd >/dev/null || cupsd
until lpstat -r | grep -q "scheduler is running"; do sleep 0.5; done
lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
