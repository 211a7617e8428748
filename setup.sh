#!/bin/bash
# Printers step of the setup (to be merged into the repo-root setup.sh as one more step).
set -e
cd "$(dirname "$0")"

# Printers: CUPS with its PDF printer (Debian packages cups, printer-driver-cups-pdf). Starts cupsd
# when it is not running and makes the CUPS-PDF queue "PDF" exist and be the default. The PDFs land
# in ~/PDF of the user who prints (/root/PDF for root): "Out" in /etc/cups/cups-pdf.conf.
start_printers() {
    if ! lpstat -r 2>/dev/null | grep -qx "scheduler is running"; then
        mkdir -p /run/cups
        cupsd
        for _ in $(seq 30); do
            lpstat -r 2>/dev/null | grep -qx "scheduler is running" && break
            sleep 1
        done
    fi
    lpstat -p PDF >/dev/null 2>&1 ||
        lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
    lpadmin -d PDF
    lpoptions -d PDF >/dev/null
}

start_printers
