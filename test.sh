#!/bin/sh
# Builds the program and its tests and runs the tests under Mono.
set -e
cd "$(dirname "$0")"
. ./prepare.sh
timeout 1800 dotnet test tests/PPNID.Tests.vbproj
