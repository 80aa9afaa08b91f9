#!/usr/bin/env bash
# Installs what building, testing and running the program needs (Debian packages; the .NET SDK is on the machine).
set -e
need=""
for p in mono-complete xvfb xauth mariadb-server mariadb-client x11-apps imagemagick python3-aiosmtpd openssl locales; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
# CUPS alone, without the printer drivers and services that it recommends.
lean=""
for p in cups-daemon cups-client; do
  dpkg -s "$p" >/dev/null 2>&1 || lean="$lean $p"
done
if [ -n "$need$lean" ]; then
  apt-get update -qq
  [ -z "$need" ] || DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
  [ -z "$lean" ] || DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends $lean >/dev/null
fi
# The program runs in the es_MX culture; the C library needs that locale too.
if ! locale -a | grep -qi '^es_MX.utf8$'; then
  sed -i 's/^# *es_MX.UTF-8 UTF-8/es_MX.UTF-8 UTF-8/' /etc/locale.gen
  locale-gen >/dev/null
fi
# A branch's PC has a default printer, and FormReportePaquetesOperativos prints only when there is one: here
# it is a CUPS queue that discards what it gets. There is no systemd: cupsd is started here when it isn't running.
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 30); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 1; done
lpstat -d 2>/dev/null | grep -q ': Tickets$' || { lpadmin -p Tickets -E -v file:/dev/null && lpadmin -d Tickets; }
