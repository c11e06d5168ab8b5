#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Xvfb with a window manager.
set -e
cd "$(dirname "$0")"
dotnet build -nologo -v q
export PATH="$(cd ../stubs/bin && pwd):$PATH" STUBS_LOG="${STUBS_LOG:-$(mktemp)}"
# A home of their own keeps the runs apart from Mono's settings and registry on this machine.
export HOME="$(mktemp -d)" && mkdir -p "$HOME/Desktop"
xvfb-run -a sh -c 'openbox >/dev/null 2>&1 & MONO_IOMAP=all mono bin/Debug/net48/xunit.console.exe bin/Debug/net48/VideoConverterPro.Tests.dll -noappdomain'
