#!/usr/bin/env bash
# On a Debian machine with the .NET SDK: installs what is missing (Mono, Xvfb, CUPS), builds the
# four programs and the stand-ins, and runs all tests under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
sudo=""; [ "$(id -u)" = 0 ] || sudo=sudo
missing=""
for p in mono-complete xvfb xauth libxtst6 cups; do dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"; done
if [ -n "$missing" ]; then
  $sudo apt-get update -q
  $sudo env DEBIAN_FRONTEND=noninteractive apt-get install -y -q $missing
fi
dotnet build Dorrinex.slnx
bash drucker.sh
xunit="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$xunit" tests/TerminReminder.Tests/bin/TerminReminder.Tests.exe \
  tests/Dorrinex.Tests/bin/Dorrinex.Tests.exe -noshadow -parallel none
