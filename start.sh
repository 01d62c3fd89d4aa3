#!/usr/bin/env bash
# Builds the program if needed and starts it under Mono, inside xvfb-run when there is no display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/CrawlNotes.vbproj -nologo -v quiet
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then
    mono src/bin/Debug/net48/CrawlNotes.exe
else
    xvfb-run -a -s "-screen 0 1280x1024x24" mono src/bin/Debug/net48/CrawlNotes.exe
fi
