#!/usr/bin/env bash
# Builds GatewayRx if needed and starts it under Mono on the display in DISPLAY, with the gateway
# board's stand-in on /dev/ttyUSB0. The stand-in keeps this terminal: type frames in hex here, and
# see in hex what Send Tx writes.
source "$(dirname "$0")/common.sh"
dotnet build src/GatewayRx.vbproj
lay_out_test_tool_xml src/bin/Debug/net48
(until [ -e /dev/ttyUSB0 ]; do sleep 0.1; done
 cd src/bin/Debug/net48 && MONO_IOMAP=all exec mono GatewayRx.exe) &
exec bash stubs/gateway.sh /dev/ttyUSB0
