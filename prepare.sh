# Sourced by test.sh and start.sh: installs with apt-get what PPNID needs here (Mono, Xvfb, and
# Debian's muscle and phyml behind the stand-ins in stubs/), starts Xvfb when DISPLAY is unset,
# and sets MONO_IOMAP=all so the program's backslash paths work.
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
