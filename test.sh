#!/usr/bin/env bash
# Builds ZENMEVAN and runs its tests under Mono against the real database and PDF printer.
set -euo pipefail
cd "$(dirname "$0")"
bash setup.sh
export LANG=sv_SE.UTF-8
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:97
  Xvfb $DISPLAY -screen 0 1280x1024x24 >/dev/null 2>&1 &
  trap 'kill $! 2>/dev/null' EXIT
  sleep 2
fi
dotnet test tests/ZENMEVAN.Tests "$@"
