#!/bin/sh
# Stand-in for the Windows default printer: installs Debian's CUPS with the cups-pdf printer,
# starts the scheduler (no systemd here), adds the queue "PDF" and makes it the default, so every
# print job of Label Tasks ends up as a PDF file. Safe to run again. Run as root.
# Prints the folder the PDFs are written to as its last line.
set -e

if ! command -v cupsd >/dev/null || ! command -v lp >/dev/null || [ ! -e /usr/lib/cups/backend/cups-pdf ]; then
    DEBIAN_FRONTEND=noninteractive apt-get install -y cups cups-client cups-bsd printer-driver-cups-pdf >/dev/null ||
        { apt-get update >/dev/null && DEBIAN_FRONTEND=noninteractive apt-get install -y cups cups-client cups-bsd printer-driver-cups-pdf >/dev/null; }
fi

if ! lpstat -r 2>/dev/null | grep -q "is running"; then
    cupsd
    for i in $(seq 1 30); do
        lpstat -r 2>/dev/null | grep -q "is running" && break
        sleep 1
    done
fi

if ! lpstat -p PDF >/dev/null 2>&1; then
    sModel=$(lpinfo -m | grep -i "cups-pdf" | grep -iv "noopt" | head -n 1 | cut -d" " -f1)
    lpadmin -p PDF -v cups-pdf:/ -m "$sModel" -E 2>/dev/null
fi
# Render PDF jobs (text is turned into PDF first) with cairo, so the PDFs keep searchable text.
lpadmin -p PDF -o pdftops-renderer-default=pdftocairo
lpadmin -d PDF

# cups-pdf writes to the "Out" folder of its config, ${HOME} being the home of the job's user.
sOut=$(sed -n 's/^Out[[:space:]]\+//p' /etc/cups/cups-pdf.conf | tail -n 1)
[ -n "$sOut" ] || sOut='/var/spool/cups-pdf/${USER}'
sOut=$(echo "$sOut" | sed "s|\$[{]HOME[}]|$HOME|; s|\$[{]USER[}]|$(id -un)|")
echo "$sOut"
