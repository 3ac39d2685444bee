# Sourced by test.sh and start.sh: installs and starts what the program needs here. Idempotent.
here=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)

need=""
for p in mono-complete libgdiplus xvfb xauth; do
    dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
    apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $need || return 1
fi

# A display for Windows Forms: Xvfb on :99 unless one is set.
if [ -z "$DISPLAY" ]; then
    export DISPLAY=:99
    if ! xdpyinfo >/dev/null 2>&1 && [ ! -e /tmp/.X11-unix/X99 ]; then
        (Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &)
        for i in $(seq 50); do [ -e /tmp/.X11-unix/X99 ] && break; sleep 0.1; done
    fi
fi
# The ticket folder's paths are written with backslashes.
export MONO_IOMAP=all
