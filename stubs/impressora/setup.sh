#!/usr/bin/env bash
# Stand-in for the club's printers (a device): a CUPS queue named PDF (cups-pdf) that prints to PDF files
# in $POKER_PDF_DIR (default /tmp/poker-pdf), so that a receipt's text can be read back with pdftotext.
# Printer names kept in the database (impressora.imp_endere_red) must name this queue: "PDF".
set -euo pipefail
OUT=${POKER_PDF_DIR:-/tmp/poker-pdf}
mkdir -p /run/cups "$OUT"; chmod 1777 "$OUT"
printf 'Out %s\nAnonDirName %s\nUserUMask 0022\n' "$OUT" "$OUT" > /etc/cups/cups-pdf-PDF.conf
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
  (cupsd -f >/dev/null 2>&1 & echo $! > /tmp/poker-cupsd.pid)
  for _ in $(seq 100); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.1; done
fi
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/PDF -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF
echo "printer PDF ready; PDFs land in $OUT"
