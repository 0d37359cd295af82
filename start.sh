#!/usr/bin/env bash
# Starts ZENMEVAN under Mono on the display in DISPLAY (Xvfb when there is none). Arguments are
# passed on: the first may name the window to open, e.g. KONTOPLANF.
set -euo pipefail
cd "$(dirname "$0")"
bash setup.sh
dotnet build src -v quiet -nologo
export LANG=sv_SE.UTF-8
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:98
  Xvfb $DISPLAY -screen 0 1280x1024x24 >/dev/null 2>&1 &
  echo "No DISPLAY: running on Xvfb $DISPLAY"
fi
exec mono src/bin/Debug/net48/ZENMEVAN.exe "$@"
