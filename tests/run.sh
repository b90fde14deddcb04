#!/usr/bin/env bash
# Builds everything and runs the tests one at a time under Xvfb (xunit's console runner on Mono).
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
out="$root/tests/bin/Debug/net48"
dotnet build "$root/tests/InterNavClient.Tests.vbproj" -nologo -v q -clp:ErrorsOnly
gcc -shared -fPIC -o "$out/libinternavstub.so" "$root/stubs/native/internavstub.c"
bash "$root/stubs/host.sh"
bash "$root/stubs/printer.sh"
bash "$root/stubs/radius/start.sh"
packages="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')"
cp -n "$packages/xunit.runner.console/2.9.3/tools/net472/"* "$out/"
touch "$out/testclient.7"
cd "$out"
export MONO_IOMAP=all INTERNAV_DEVICES="$out/devices" LANG=it_IT.UTF-8
set +e
xvfb-run -a -s "-screen 0 1024x768x24" mono xunit.console.exe InterNavClient.Tests.dll -parallel none -noshadow "$@" | tee run.log
status=${PIPESTATUS[0]}
awk -F'[:,] *' '/Total:/ {print ($2-$4-$6-$8) " passed, " ($4+$6) " failed, " $8 " skipped"}' run.log | tail -1
exit $status
