#!/usr/bin/env bash
# Installs, as root, what the build, the two programs and the tests need on Debian: Mono to run
# the net48 programs and tests, Xvfb for a display, and a font. Stand-ins for what is not to be
# had here: CUPS with a PDF printer as the printer that Print Image previews for, and
# stubs/SnippingTool.exe where Mono looks for the Snipping Tool.
set -e
here=$(cd "$(dirname "$0")" && pwd)
export DEBIAN_FRONTEND=noninteractive
apt-get update
apt-get install -y mono-complete xvfb xauth fonts-dejavu-core cups cups-pdf
lpstat -r 2>/dev/null | grep -q "is running" || cupsd
for i in $(seq 30); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 1; done
lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpoptions -d PDF >/dev/null
install -D -m 755 "$here/SnippingTool.exe" /Windows/system32/SnippingTool.exe
