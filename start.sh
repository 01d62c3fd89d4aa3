#!/usr/bin/env bash
# Builds the program if needed and starts it under Mono, inside xvfb-run when there is no display.
# The stand-in version server answers the program's version check through http_proxy, and
# stubs/bin (the explorer stand-in) comes first on PATH.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/CrawlNotes.vbproj -nologo -v quiet
port=${VERSION_PORT:-8765}
python3 stubs/version-server.py "$port" &
server=$!
trap 'kill $server' EXIT
export MONO_IOMAP=all http_proxy="http://127.0.0.1:$port" PATH="$PWD/stubs/bin:$PATH"
if [ -n "${DISPLAY:-}" ]; then
    mono src/bin/Debug/net48/CrawlNotes.exe
else
    xvfb-run -a -s "-screen 0 1280x1024x24" mono src/bin/Debug/net48/CrawlNotes.exe
fi
