#!/usr/bin/env bash
# Builds and starts the station here: the native stand-in and the updater beside the exe, the Mono registry keys
# of the host, testclient.7 (test mode), then the client under Mono on $DISPLAY (or xvfb-run).
# Arguments are passed to the client (a print job INI, say).
set -e
root="$(cd "$(dirname "$0")" && pwd)"
out="$root/src/bin/Debug/net48"
dotnet build "$root/src/InterNavClient.vbproj" -nologo -v q -clp:ErrorsOnly
dotnet build "$root/stubs/agg/InterNavClientAgg.vbproj" -nologo -v q -clp:ErrorsOnly
cp "$root/stubs/agg/bin/Debug/net48/InterNavClientAgg.exe" "$out/"
touch "$out/InterNavClientAgg.agg"
gcc -shared -fPIC -o "$out/libinternavstub.so" "$root/stubs/native/internavstub.c"
bash "$root/stubs/host.sh"
bash "$root/stubs/printer.sh"
bash "$root/stubs/radius/start.sh"
touch "$out/testclient.7"
export LANG=it_IT.UTF-8 MONO_IOMAP=all INTERNAV_DEVICES="${INTERNAV_DEVICES:-$out/devices}"
mkdir -p "$INTERNAV_DEVICES"
cd "$out"
if [ -n "$DISPLAY" ]; then
  exec mono InterNavClient.exe "$@"
else
  exec xvfb-run -a -s "-screen 0 1024x768x24" mono InterNavClient.exe "$@"
fi
