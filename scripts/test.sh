#!/usr/bin/env bash
# Builds MT0604B and its tests, and runs them under Mono with their stand-ins.
. "$(dirname "$0")/services.sh"
dotnet build "$root/tests/MT0604B.Tests/MT0604B.Tests.vbproj" || exit 1
runner=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
LD_PRELOAD="$root/stubs/libptymodem.so" timeout 900 mono "$runner" "$root/tests/MT0604B.Tests/bin/Debug/net48/MT0604B.Tests.dll" -noshadow -parallel none
