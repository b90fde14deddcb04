#!/usr/bin/env bash
# Stand-in for the InterPrinter virtual printer of Windows: a CUPS printer of that name that
# prints to PDF (cups-pdf: root's files go to /root/PDF, others' to /var/spool/cups-pdf/ANONYMOUS).
# Needs Debian's cups and printer-driver-cups-pdf; starts cupsd when it is not running.
set -e
pgrep -x cupsd > /dev/null || /usr/sbin/cupsd
for i in $(seq 20); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.5; done
lpstat -p InterPrinter > /dev/null 2>&1 || \
  lpadmin -p InterPrinter -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
