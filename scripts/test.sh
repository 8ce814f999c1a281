#!/usr/bin/env bash
# Installs what is missing, builds GatewayRx and its tests, and runs the tests under Mono on Xvfb;
# a run that hangs (a MsgBox or dialog left open) fails after ten minutes.
source "$(dirname "$0")/common.sh"
dotnet build tests/GatewayRx.Tests.vbproj
lay_out_test_tool_xml tests/bin/Debug/net48
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
cd tests/bin/Debug/net48
MONO_IOMAP=all timeout 600 xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" GatewayRx.Tests.dll
