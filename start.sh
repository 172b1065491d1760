#!/usr/bin/env bash
# Starts the program as a user runs it: builds it, starts the stand-in server (stubs/StandInServer)
# on 127.0.0.1 and points the program's HTTP requests at it through http_proxy.
# PORT (default 18080) sets the server's port; arguments (such as /r) go to the program.
set -e
cd "$(dirname "$0")"
dotnet build src/ShowMyIP.vbproj -nologo -v q
dotnet build stubs/StandInServer/StandInServer.vbproj -nologo -v q
# On Windows HKCU\SOFTWARE\Microsoft\Windows\CurrentVersion\Run always exists; Mono's registry needs it made.
mkdir -p ~/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run
port=${PORT:-18080}
mono stubs/StandInServer/bin/Debug/net48/StandInServer.exe "$port" stubs/StandInServer/version.txt &
server=$!
trap 'kill $server' EXIT
cd src/bin/Debug/net48
http_proxy=http://127.0.0.1:$port MONO_IOMAP=all mono "Show My IP.exe" "$@"
