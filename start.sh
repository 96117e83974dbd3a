#!/bin/bash
# Starts the stand-ins (stubs/start.sh) and then Main.exe under Mono. Builds first when Main.exe is missing.
cd "$(dirname "$0")"
exe=Main/bin/Debug/net48/Main.exe
[ -f $exe ] || dotnet build TeltaVik.slnx -nologo -v q || exit 1
bash stubs/start.sh || exit 1
export MONO_IOMAP=all PATH="$PWD/stubs:$PATH"
[ -n "${DISPLAY:-}" ] || { Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & export DISPLAY=:99; sleep 1; }
cd "$(dirname $exe)" && exec mono Main.exe
