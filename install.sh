#!/usr/bin/env bash
# Installs what building, testing and running the program needs (Debian packages; the .NET SDK is on the machine).
set -e
need=""
for p in mono-complete xvfb xauth mariadb-server mariadb-client x11-apps imagemagick python3-aiosmtpd openssl locales; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
# The program runs in the es_MX culture; the C library needs that locale too.
if ! locale -a | grep -qi '^es_MX.utf8$'; then
  sed -i 's/^# *es_MX.UTF-8 UTF-8/es_MX.UTF-8 UTF-8/' /etc/locale.gen
  locale-gen >/dev/null
fi
