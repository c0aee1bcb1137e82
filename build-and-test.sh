#!/usr/bin/env bash
# Builds everything (stand-ins, galrarel, the program, the example, the tests) and runs the tests
# under Mono. Needs DISPLAY set to an X server (e.g. Xvfb). Exits non-zero when the build or a test fails.
set -euo pipefail
cd "$(dirname "$0")"

dotnet build ELSmobile.sln -c Release -nologo -v q

PACKAGES="$(dotnet nuget locals global-packages --list | sed 's/^global-packages: *//')"
# The tests keep their settings in a registry of their own: Mono's lies under $HOME.
HOME="$(mktemp -d)" MONO_IOMAP=all timeout 1800 mono "${PACKAGES%/}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  tests/ELSmobile.Tests/bin/Release/net48/ELSmobile.Tests.dll -nologo -noshadow
