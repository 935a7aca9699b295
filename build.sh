#!/bin/bash
# Builds the whole suite (libraries, native filter library, stand-ins, both programs, tests) and
# runs every test under Mono, inside Xvfb when there is no display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Selvolia.sln
export MONO_IOMAP=all
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
# One run per test assembly: in a run of several, Mono's System.Drawing stops disposing images.
status=0
for tests in tests/bin/*/*Tests.dll; do
	if [ -n "${DISPLAY:-}" ]; then
		mono "$runner" "$tests" -parallel none -noshadow || status=1
	else
		xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" "$tests" -parallel none -noshadow || status=1
	fi
done
exit $status
