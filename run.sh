#!/usr/bin/env bash
# Builds part NNN (e.g. ./run.sh 008) and starts it from its exe's folder under Mono.
set -e
cd "$(dirname "$0")"
part=$(ls -d "$1"_*/ | head -1)
proj=$(ls "$part"src/*.vbproj "$part"src/*.csproj 2>/dev/null | head -1)
dotnet build "$proj" -nologo -v q
exe=$(ls "$(dirname "$proj")"/bin/Debug/*.exe | head -1)
cd "$(dirname "$exe")"
export MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a mono "$(basename "$exe")"; else exec mono "$(basename "$exe")"; fi
