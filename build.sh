#!/bin/bash
# Builds the whole suite (libraries, native filter library, stand-ins, both programs, tests) and
# runs every test under Mono, inside Xvfb when there is no display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Selvolia.sln
export MONO_IOMAP=all
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
tests=(tests/bin/*/*Tests.dll)
if [ -n "${DISPLAY:-}" ]; then
	mono "$runner" "${tests[@]}" -parallel none -noshadow
else
	xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" "${tests[@]}" -parallel none -noshadow
fi
