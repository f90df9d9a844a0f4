#!/usr/bin/env bash
# Starts one of the four programs from the program folder bin/:
#   bash start.sh TerminReminder | ElbeRo | TelteRex | Listenassistent
# with what they need from this host: German short dates, backslash paths, a printer and a display.
set -eu
cd "$(dirname "$0")"
case "${1:-}" in
  TerminReminder|ElbeRo|TelteRex|Listenassistent) ;;
  *) echo "Aufruf: bash start.sh TerminReminder|ElbeRo|TelteRex|Listenassistent" >&2; exit 2 ;;
esac
[ -f "bin/DorrinexApp$1.exe" ] || dotnet build Dorrinex.slnx
bash drucker.sh
export LANG=de_DE.UTF-8 MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then exec mono "bin/DorrinexApp$1.exe"; fi
exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "bin/DorrinexApp$1.exe"
