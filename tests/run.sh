#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Xvfb with a window manager, with
# the web stand-in serving the program's servers on 127.0.0.1:8642 (the port src/app.config names).
# Arguments go to the xunit runner (e.g. -class VideoConverterPro.Tests.ListTests, -method "*.Name").
set -e
cd "$(dirname "$0")"
dotnet build -nologo -v q
# The browser: the address programs of stubs/addresses.sh hand the program's links to stubs/bin/xdg-open.
export PATH="$(cd ../stubs/bin && pwd):$PATH:$(sh ../stubs/addresses.sh ../src/app.config)" STUBS_LOG="${STUBS_LOG:-$(mktemp)}" WEB_STUB_ROOT="${WEB_STUB_ROOT:-$(mktemp -d)}"
mono ../stubs/WebServer/bin/Debug/net48/WebServer.exe 8642 bin/Debug/net48/VideoConverterPro.exe >/dev/null 2>&1 &
WEB=$!
trap 'kill $WEB' EXIT
for i in $(seq 100); do (echo >/dev/tcp/127.0.0.1/8642) 2>/dev/null && break; sleep 0.1; done
# A home of their own keeps the runs apart from Mono's settings and registry on this machine.
export HOME="$(mktemp -d)" && mkdir -p "$HOME/Desktop"
# The video editor's subtitle fonts: Mono's machine registry filled with this machine's fonts.
export MONO_REGISTRY_PATH="$(sh ../stubs/fonts.sh)"
xvfb-run -a sh -c 'openbox >/dev/null 2>&1 & MONO_IOMAP=all mono bin/Debug/net48/xunit.console.exe bin/Debug/net48/VideoConverterPro.Tests.dll -noappdomain "$@"' sh "$@"
