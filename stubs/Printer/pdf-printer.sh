#!/usr/bin/env bash
# Stands in for the default (Windows) printer: a cups-pdf queue "PDF" made the default CUPS printer,
# so each print becomes a PDF file in cups-pdf's Out folder (/etc/cups/cups-pdf.conf, default ~/PDF).
# Run as root. Installs cups, printer-driver-cups-pdf, enscript, html2ps and poppler-utils (pdftotext)
# when missing, starts cupsd when it is not running, adds the queue and makes it the default. Text files
# print through enscript in Courier: the PDF of CUPS' own text filter holds no text pdftotext reads.
# HTML files print rendered through html2ps, as a Windows print verb renders them, not as their markup
# (given on stdin: a file whose name does not end in .html, as CUPS' spool file, html2ps prints as text).
set -euo pipefail
export LC_ALL=C
need=""
[ -x /usr/sbin/cupsd ] || need="$need cups"
[ -e /usr/lib/cups/backend/cups-pdf ] || need="$need printer-driver-cups-pdf"
command -v enscript >/dev/null || need="$need enscript"
command -v html2ps >/dev/null || need="$need html2ps"
command -v pdftotext >/dev/null || need="$need poppler-utils"
if [ -n "$need" ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y $need
fi
printf '#!/bin/sh\nexec enscript -q -B -t "$3" -p - ${6:+"$6"}\n' >/usr/lib/cups/filter/texttoenscript
printf '#!/bin/sh\nexec html2ps <"${6:-/dev/stdin}"\n' >/usr/lib/cups/filter/htmltohtml2ps
chmod 755 /usr/lib/cups/filter/texttoenscript /usr/lib/cups/filter/htmltohtml2ps
running=$(lpstat -r | grep -c 'is running' || true)
for conv in "enscript:text/plain application/postscript 10 texttoenscript" \
            "html2ps:text/html application/postscript 10 htmltohtml2ps"; do
  if [ "$(cat /etc/cups/${conv%%:*}.convs 2>/dev/null)" != "${conv#*:}" ]; then
    echo "${conv#*:}" >/etc/cups/${conv%%:*}.convs
    [ "$running" = 0 ] || kill -HUP "$(pidof cupsd)"
  fi
done
[ "$running" = 1 ] || /usr/sbin/cupsd
for i in $(seq 50); do lpstat -r | grep -q 'is running' && break; sleep 0.2; done
lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF
