#!/usr/bin/env bash
# Installs what SyneNo needs on Debian (idempotent), builds it, then runs its tests or starts it:
#   bash run.sh test     builds and runs the tests
#   bash run.sh start    builds and starts the program
# Both use $DISPLAY when it is set, else an own Xvfb with the openbox window manager.
set -euo pipefail
cd "$(dirname "$0")"
sudo=""; [ "$(id -u)" = 0 ] || sudo=sudo
need="mono-runtime mono-devel libmono-system-windows-forms4.0-cil libgdiplus xvfb openbox fonts-liberation cups printer-driver-cups-pdf"
if ! dpkg -s $need >/dev/null 2>&1; then
  $sudo apt-get update
  DEBIAN_FRONTEND=noninteractive $sudo apt-get install -y --no-install-recommends $need
fi

# The printer's stand-in: CUPS with the default printer PDF, which writes each print to ~/PDF.
# A cupsd that is still ending (or a stale socket) is waited out and the scheduler started again.
for i in $(seq 100); do
  lpstat -r 2>/dev/null | grep -q 'is running' && break
  pgrep -x cupsd >/dev/null || $sudo cupsd || true
  sleep 0.2
done
lpstat -p PDF >/dev/null 2>&1 || $sudo lpadmin -p PDF -v cups-pdf:/ -E -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
$sudo lpadmin -d PDF

# Fonts: the stand-in map for "Microsoft Sans Serif"; paths written with "\" are taken as they are.
export FONTCONFIG_FILE="$PWD/stubs/fonts.conf" MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then
  n=77; while [ -e /tmp/.X$n-lock ]; do n=$((n + 1)); done
  export DISPLAY=:$n
  rm -f /tmp/.X11-unix/X$n
  Xvfb "$DISPLAY" -screen 0 1024x768x24 >/dev/null 2>&1 & xvfb=$!
  trap 'kill $xvfb 2>/dev/null' EXIT
  for i in $(seq 50); do [ -e /tmp/.X11-unix/X$n ] && break; sleep 0.2; done
  openbox >/dev/null 2>&1 &
  sleep 1
fi

case "${1:-}" in
  test) dotnet test tests/SyneNo.Tests.vbproj ;;
  start) dotnet build src/SyneNo.vbproj && mono src/bin/Debug/net48/SyneNo.exe ;;
  *) echo "usage: bash run.sh test|start" >&2; exit 2 ;;
esac
