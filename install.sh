#!/usr/bin/env bash
# Installs from Debian's packages what the build, the tests and the programs need. Safe to run again.
set -eu
missing=""
for p in mono-complete xvfb xauth; do
  dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"
done
if [ -n "$missing" ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y $missing
fi
