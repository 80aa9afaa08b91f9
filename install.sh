#!/usr/bin/env bash
# Installs what building, testing and running the program needs (Debian packages; the .NET SDK is on the machine).
set -e
need=""
for p in mono-complete xvfb xauth mariadb-server mariadb-client x11-apps imagemagick python3-aiosmtpd openssl; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
