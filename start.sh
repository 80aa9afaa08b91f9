#!/usr/bin/env bash
# Starts the program: installs what is missing, starts MariaDB with the database loaded, builds, writes the server
# file that FormLogin reads (C:\ipserver\Server_IP.txt, under MONO_IOMAP=all a file C:/ipserver/Server_IP.txt in the
# exe's folder) naming this machine's loopback address, and runs the exe under Mono (under Xvfb when there is no display).
set -e
cd "$(dirname "$0")"
bash install.sh
bash db/setup.sh
dotnet build src/WindowsApplication1.vbproj -nologo -v q -clp:NoSummary
cd src/bin/Debug/net48
mkdir -p C:/ipserver
echo "127.0.0.1" > C:/ipserver/Server_IP.txt
export MONO_IOMAP=all
if [ -z "$DISPLAY" ]; then exec xvfb-run -a -s "-screen 0 1366x768x24" mono WindowsApplication1.exe; fi
exec mono WindowsApplication1.exe
