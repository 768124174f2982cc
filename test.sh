#!/usr/bin/env bash
# Builds everything, starts the SQL Server stand-in and a virtual display, and runs the tests
# under Mono. The last line reads "N passed, N failed, N skipped".
set -eu
cd "$(dirname "$0")"
dotnet build AS.slnx -nologo -v q
datos=$(mktemp -d)
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe "$datos" 14330 > >(tee "$datos/servidor.log") &
servidor=$!
Xvfb :97 -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 &
pantalla=$!
trap 'kill $servidor $pantalla 2>/dev/null; rm -rf "$datos"' EXIT
# Waits until the stand-in has said that it listens and the display takes clients.
for _ in $(seq 120); do
    grep -q 'SQL Server stand-in' "$datos/servidor.log" 2>/dev/null && [ -e /tmp/.X11-unix/X97 ] && break
    kill -0 $servidor && kill -0 $pantalla || exit 1
    sleep 0.5
done
set +e
DISPLAY=:97 MONO_IOMAP=all mono tests/bin/Debug/net48/xunit.console.exe \
    tests/bin/Debug/net48/AS.Tests.dll -noshadow -parallel none | tee "$datos/pruebas.log"
resultado=${PIPESTATUS[0]}
set -e
grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' "$datos/pruebas.log" |
    awk -F'[:,] *' '{ printf "%d passed, %d failed, %d skipped\n", $2 - $6 - $8, $6 + $4, $8 }'
exit "$resultado"
