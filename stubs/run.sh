#!/bin/sh
# Runs a command with this folder's stand-ins: the sound card (alsa.conf) and the serial port's
# modem lines (ioctl_shim.c, built into build/ on first use), with MONO_IOMAP=all for the
# program's backslash paths, under a virtual display when there is none.
stubs=$(cd "$(dirname "$0")" && pwd)
if [ ! "$stubs/build/ioctl_shim.so" -nt "$stubs/ioctl_shim.c" ]; then
    mkdir -p "$stubs/build" && gcc -shared -fPIC -o "$stubs/build/ioctl_shim.so" "$stubs/ioctl_shim.c" -ldl || exit 1
fi
export MONO_IOMAP=all
export ALSA_CONFIG_PATH=/usr/share/alsa/alsa.conf:$stubs/alsa.conf
export LD_PRELOAD=$stubs/build/ioctl_shim.so
if [ -z "$DISPLAY" ]; then exec xvfb-run -a "$@"; else exec "$@"; fi
