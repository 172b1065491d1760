#!/usr/bin/env bash
# Builds the program, its stand-ins and its tests, and runs the tests under Mono with a fresh home
# (settings and registry) and the stand-in server as the HTTP proxy. Needs DISPLAY (e.g. Xvfb) with
# a window manager.
set -e
cd "$(dirname "$0")"
dotnet build ShowMyIP.Tests.vbproj -nologo -v q
cd bin/Debug/net48

run_tests() {
    export HOME=$(mktemp -d)
    # On Windows HKCU\SOFTWARE\Microsoft\Windows\CurrentVersion\Run always exists; Mono's registry needs it made.
    mkdir -p "$HOME/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run"
    rm -f Log.txt SettingsBackup.dat Update.log
    # The timeout ends a run that a failed test left hanging on an open window.
    http_proxy=http://127.0.0.1:18181 MONO_IOMAP=all timeout 1200 mono xunit.console.exe ShowMyIP.Tests.dll -noappdomain -parallel none "$@"
}

# Should Mono's Windows Forms die of a native crash, a run that ends by a signal is run once more.
# A failed test is not.
status=0
run_tests "$@" || status=$?
if [ "$status" -gt 128 ]; then
    echo "Mono ended by signal $((status - 128)); running the tests once more."
    status=0
    run_tests "$@" || status=$?
fi
exit "$status"
