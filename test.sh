#!/bin/sh
# Builds the program and its tests and runs the tests under Mono, on a virtual display when there
# is none.
set -e
cd "$(dirname "$0")"
need=""
command -v mono >/dev/null || need="$need mono-complete"
command -v Xvfb >/dev/null || need="$need xvfb"
command -v muscle >/dev/null || need="$need muscle"
command -v phyml >/dev/null || need="$need phyml"
if [ -n "$need" ]; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y $need
fi
if [ -z "$DISPLAY" ]; then
    Xvfb :97 -screen 0 1400x900x24 >/dev/null 2>&1 &
    trap "kill $!" EXIT
    export DISPLAY=:97
    sleep 1
fi
export MONO_IOMAP=all
timeout 1800 dotnet test tests/PPNID.Tests.vbproj
