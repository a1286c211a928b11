#!/usr/bin/env bash
# Stands in for the default (Windows) printer: a cups-pdf queue "PDF" made the default CUPS printer,
# so each print becomes a PDF file in cups-pdf's Out folder (/etc/cups/cups-pdf.conf, default ~/PDF).
# Run as root. Installs cups, printer-driver-cups-pdf, enscript and poppler-utils (pdftotext) when
# missing, starts cupsd when it is not running, adds the queue and makes it the default. Text files
# print through enscript in Courier: the PDF of CUPS' own text filter holds no text pdftotext reads.
set -euo pipefail
export LC_ALL=C
need=""
[ -x /usr/sbin/cupsd ] || need="$need cups"
[ -e /usr/lib/cups/backend/cups-pdf ] || need="$need printer-driver-cups-pdf"
command -v enscript >/dev/null || need="$need enscript"
command -v pdftotext >/dev/null || need="$need poppler-utils"
if [ -n "$need" ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y $need
fi
printf '#!/bin/sh\nexec enscript -q -B -t "$3" -p - ${6:+"$6"}\n' >/usr/lib/cups/filter/texttoenscript
chmod 755 /usr/lib/cups/filter/texttoenscript
conv="text/plain application/postscript 10 texttoenscript"
running=$(lpstat -r | grep -c 'is running' || true)
if [ "$(cat /etc/cups/enscript.convs 2>/dev/null)" != "$conv" ]; then
  echo "$conv" >/etc/cups/enscript.convs
  [ "$running" = 0 ] || kill -HUP "$(pidof cupsd)"
fi
[ "$running" = 1 ] || /usr/sbin/cupsd
for i in $(seq 50); do lpstat -r | grep -q 'is running' && break; sleep 0.2; done
lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF
