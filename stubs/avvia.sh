#!/usr/bin/env bash
# Starts EasyBackup under Xvfb with the stand-ins from stubs/ in place (see README):
# dccon.exe, Robocopy.exe, easytask.exe and the task folder beside the program, Robocopy.exe
# also at /Robocopy.exe where the start check looks for it under Mono, the log file, a table
# of simulated volumes, and the network targets of the settings on this machine.
set -e
cd "$(dirname "$0")/.."
dotnet build src/easyback.vbproj -v q -nologo >/dev/null
BIN="$PWD/src/bin/Debug/net48"
cp "$BIN/Robocopy.exe" /Robocopy.exe
touch "$BIN/easyback.log"
[ -f "$BIN/volumi.txt" ] || printf '%s\n' 'E|Fixed|20 GB||0||||yes|no|1' 'F|Fixed|10 GB||0||||yes|no|2' 'G|Removable|8 GB||0||||yes|no|1' > "$BIN/volumi.txt"
grep -qs '^SMTP=' "$BIN/impostazioni.ini" || printf 'BROADCAST=127.0.0.1\nSMTP=127.0.0.1\n' >> "$BIN/impostazioni.ini"
export PATH="$BIN:$PATH" MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then exec mono "$BIN/easyback.exe" "$@"; fi
exec xvfb-run -a mono "$BIN/easyback.exe" "$@"
