#!/usr/bin/env bash
# Installs from Debian's packages what the build, the tests and the programs need. Safe to run again.
set -eu
missing=""
# gcc and libc6-dev build the recorder stand-in (stubs/winmm.c); libasound2 plays sound.
for p in mono-complete xvfb xauth gcc libc6-dev libasound2; do
  dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"
done
if [ -n "$missing" ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y $missing
fi
