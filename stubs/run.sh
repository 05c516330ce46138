#!/usr/bin/env bash
# Sets up the stand-ins for what Windows gives the program, then runs the given .exe with mono:
#   bash stubs/run.sh src/bin/Debug/net48/Timer.exe
# - MONO_IOMAP=all: paths built with "\" separators reach the files.
# - LANG=zh_CN.UTF-8: dates read and written as on a Chinese Windows.
# - the HKCU Run key, which Windows always has and Mono's registry starts without.
# - stubs/asound.conf: a null sound device, which plays nothing.
stubs=$(cd "$(dirname "$0")" && pwd)
export MONO_IOMAP=all LANG=zh_CN.UTF-8 LC_ALL=zh_CN.UTF-8
export ALSA_CONFIG_PATH=/usr/share/alsa/alsa.conf:$stubs/asound.conf
mkdir -p "$HOME/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run"
exec mono "$@"
