#!/usr/bin/env bash
# Builds the stand-in programs and puts them where the program starts them (see Arranque.vb and
# Mysqldump.vb): ActualizadorPuntoVenta.exe and mysqldump.exe into each folder given (the folder of
# WindowsApplication1.exe, and of Tests.dll for the tests); Sync_Sucursal.exe into
# "/Program Files/InstaladorSync_Sucursal", which is where Mono's Process.Start looks for
# "C:\Program Files\InstaladorSync_Sucursal\Sync_Sucursal.exe" (it drops the drive letter).
# calc.exe hands on to xcalc: a link on the PATH, as calc.exe is on Windows. xdg-open, the desktop's
# opener that FormVideos hands a video to, goes on the PATH too; nothing else in the project calls it.
set -e
dirs=(); for d in "$@"; do dirs+=("$(cd "$d" && pwd)"); done
cd "$(dirname "$0")"
dotnet build Arranque/Arranque.vbproj -nologo -v q -clp:NoSummary -o bin
dotnet build Mysqldump/Mysqldump.vbproj -nologo -v q -clp:NoSummary -o bin
for dir in "${dirs[@]}"; do
  cp bin/Arranque.exe "$dir/ActualizadorPuntoVenta.exe"
  cp bin/mysqldump.exe "$dir/mysqldump.exe"
done
mkdir -p "/Program Files/InstaladorSync_Sucursal"
cp bin/Arranque.exe "/Program Files/InstaladorSync_Sucursal/Sync_Sucursal.exe"
ln -sf /usr/bin/xcalc /usr/local/bin/calc.exe
install -m 755 xdg-open /usr/local/bin/xdg-open
