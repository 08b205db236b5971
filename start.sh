#!/usr/bin/env bash
# Starts spinlink under Mono, with the licence-server stand-in (stubs/LicenceServer) on a loopback
# port in place of the licence server. PORT chooses the port (default 8765).
set -e
cd "$(dirname "$0")"
port=${PORT:-8765}
dotnet build -v q src/App.vbproj
dotnet build -v q stubs/LicenceServer/LicenceServer.vbproj
mono stubs/LicenceServer/bin/Debug/net48/LicenceServer.exe "$port" &
trap "kill $!" EXIT
sed -i "s#<value>.*/api/</value>#<value>http://127.0.0.1:$port/api/</value>#" src/bin/Debug/net48/spinlink.exe.config
if [ -n "$DISPLAY" ]; then mono src/bin/Debug/net48/spinlink.exe; else xvfb-run -a mono src/bin/Debug/net48/spinlink.exe; fi
