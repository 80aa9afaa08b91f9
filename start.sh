#!/usr/bin/env bash
# Starts the program: installs what is missing, starts MariaDB with the database loaded, builds, writes the server
# file that FormLogin reads (C:\ipserver\Server_IP.txt, under MONO_IOMAP=all a file C:/ipserver/Server_IP.txt in the
# exe's folder) naming this machine's loopback address, and runs the exe under Mono (under Xvfb when there is no display).
set -e
cd "$(dirname "$0")"
bash install.sh
bash db/setup.sh
# The main window closes unless the day's opening meter readings were taken before 12:00 (FormLecturas
# asks for them in the morning). Started after noon with none taken, the morning's readings are recorded
# here so that the program can be used.
if [ "$(date +%H)" -ge 12 ]; then
  mysql -uroot lannenex -e "INSERT INTO medicion (id_sucursal, fechaalta, status) SELECT 1, CONCAT(CURDATE(),' 08:00:00'), 1 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM medicion WHERE id_sucursal=1 AND DATE(fechaalta)=CURDATE() AND TIME(fechaalta)<='12:00:00')"
fi
dotnet build src/WindowsApplication1.vbproj -nologo -v q -clp:NoSummary
# The outside programs and servers' stand-ins (stubs/); the Telegram setting points at the local one.
bash stubs/programas/instalar.sh src/bin/Debug/net48
(bash stubs/telegram/start.sh >/tmp/servicios-telegram.log 2>&1 &)
(bash stubs/smtp/start.sh >/tmp/servicios-smtp.log 2>&1 &)
sed -i 's#https://api.telegram.org/#http://127.0.0.1:8081/#' src/bin/Debug/net48/WindowsApplication1.exe.config
cd src/bin/Debug/net48
mkdir -p C:/ipserver
echo "127.0.0.1" > C:/ipserver/Server_IP.txt
export MONO_IOMAP=all
# The program writes and reads dates as day/month/year: it runs in the branches' culture (Spanish, Mexico).
export LANG=es_MX.UTF-8
if [ -z "$DISPLAY" ]; then exec xvfb-run -a -s "-screen 0 1366x768x24" mono WindowsApplication1.exe; fi
exec mono WindowsApplication1.exe
