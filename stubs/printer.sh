#!/bin/bash
# Stand-in for a printer (a device): Mono checks the print settings against the print server's
# queues, so where there is no default queue and this runs as root, it starts this machine's own
# print server and adds a placeholder queue. Nothing is ever sent to it: the PrintForm stand-in
# writes a PNG.
lpstat -d 2>/dev/null | grep -q ':' && exit 0
[ "$(id -u)" = 0 ] && command -v cupsd >/dev/null || exit 0
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 30); do lpstat -r >/dev/null 2>&1 && break; sleep 1; done
lpadmin -p DralaRio -E -v ipp://localhost/printers/none && lpadmin -d DralaRio
