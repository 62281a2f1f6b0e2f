#!/usr/bin/env bash
# Starts CUPS and makes the cups-pdf printer "PDF" the default, so every print job becomes a PDF file
# (cups-pdf writes them under ~/PDF or /var/spool/cups-pdf). Needs root, as .ci/run and the start do.
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
for i in $(seq 1 20); do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
