#!/usr/bin/env bash
# Installs what is missing (Debian's mono-complete, xvfb, openbox, mariadb-server), makes the
# database icstock anew from db/, builds, and runs the tests on a virtual display with a window
# manager (SendKeys reaches a window only while one runs). Run as root.
set -euo pipefail
cd "$(dirname "$0")"
need=""
for p in mono-complete xvfb openbox mariadb-server; do dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"; done
if [ -n "$need" ]; then
  apt-get update -q
  DEBIAN_FRONTEND=noninteractive apt-get install -y -q $need
fi
bash db/setup.sh --reset
export MONO_IOMAP=all
xvfb-run -a -s "-screen 0 1600x1000x24" bash -c 'openbox & sleep 1; dotnet test tests/ICNEGASTCKIXDEFEN.Tests.vbproj'
