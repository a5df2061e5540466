#!/bin/bash
# Stand-in for the label printer's driver: a CUPS queue named with "SATO" that prints to /dev/null
# (the program lists only printers whose name holds "SATO").
grep -q '^FileDevice Yes' /etc/cups/cups-files.conf || echo 'FileDevice Yes' >> /etc/cups/cups-files.conf
pgrep -x cupsd >/dev/null || { cupsd; sleep 2; }
lpstat -p SATO_LABEL >/dev/null 2>&1 || lpadmin -p SATO_LABEL -E -v file:///dev/null
