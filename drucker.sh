#!/usr/bin/env bash
# The printer the programs ask for: a CUPS queue "Drucker" that prints to /dev/null.
# Starts cupsd when it does not run. Used by test.sh and start.sh.
set -eu
sudo=""; [ "$(id -u)" = 0 ] || sudo=sudo
pgrep -x cupsd >/dev/null || $sudo cupsd
for i in $(seq 40); do lpstat -r >/dev/null 2>&1 && break; sleep 0.25; done
lpstat -p Drucker >/dev/null 2>&1 || $sudo lpadmin -p Drucker -E -v file:///dev/null
