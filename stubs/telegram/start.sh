#!/usr/bin/env bash
# Builds and runs the Telegram Bot API stand-in (TelegramApi.vb) on http://127.0.0.1:8081/, recording
# each message in the file given as the first argument (default /tmp/servicios/telegram.txt).
# The program reaches it through its TelegramApi setting (My.Settings) set to http://127.0.0.1:8081/.
set -e
cd "$(dirname "$0")"
log="${1:-/tmp/servicios/telegram.txt}"
mkdir -p "$(dirname "$log")"
dotnet build TelegramApi.vbproj -nologo -v q -clp:NoSummary -o bin
exec mono bin/TelegramApi.exe http://127.0.0.1:8081/ "$log"
