#!/usr/bin/env bash
# Builds and starts the station here: the native stand-in and the updater beside the exe, the Mono registry keys
# of the host, testclient.7 (test mode), then the client under Mono on $DISPLAY (or xvfb-run), run by a copy of
# the Mono runtime named InterNavClient, so that the station's process bears that name for a second start.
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
mono_bin="$(readlink -f "$(command -v mono)")"
cmp -s "$mono_bin" "$out/InterNavClient" || cp --remove-destination "$mono_bin" "$out/InterNavClient"
export LANG=it_IT.UTF-8 MONO_IOMAP=all INTERNAV_DEVICES="${INTERNAV_DEVICES:-$out/devices}"
mkdir -p "$INTERNAV_DEVICES"
cd "$out"
if [ -n "$DISPLAY" ]; then
  exec ./InterNavClient InterNavClient.exe "$@"
else
  exec xvfb-run -a -s "-screen 0 1024x768x24" ./InterNavClient InterNavClient.exe "$@"
fi
