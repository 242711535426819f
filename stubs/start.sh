#!/bin/bash
# Starts kopio controller from the project's root with its stand-ins: the telemetry server, the
# serial-line shim and the WMI device table wmi.txt, which stubs/device.sh writes while it runs.
set -e
cd "$(dirname "$0")/.."
gcc -shared -fPIC -o stubs/ttyshim.so stubs/ttyshim.c -ldl
dotnet build -v q src
dotnet build -v q stubs/telemetry
mono stubs/telemetry/bin/Debug/net48/telemetry.exe &
trap "kill $!" EXIT
WMI_STANDIN=$PWD/wmi.txt LD_PRELOAD=$PWD/stubs/ttyshim.so mono src/bin/Debug/net48/kopio.exe
