#!/usr/bin/env bash
# Builds the program, the PowerPacks stand-in and the tests, then runs the tests under Mono in a
# virtual display, one at a time (the program's Core module holds shared state).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/CrawlNotes.Tests.vbproj -nologo -v quiet
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
export MONO_IOMAP=all
xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Debug/net48/CrawlNotes.Tests.dll -parallel none
