#!/usr/bin/env bash
# Installs, as root, what the build, the two programs and the tests need on Debian: Mono to run
# the net48 programs and tests, Xvfb for a display, and a font.
set -e
export DEBIAN_FRONTEND=noninteractive
apt-get update
apt-get install -y mono-complete xvfb xauth fonts-dejavu-core
