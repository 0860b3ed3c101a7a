#!/usr/bin/env bash
# Builds every part and runs the tests under Mono with a virtual display.
# Serial tests use a pty pair (../shared/serial): the shim lets Mono's SerialPort open a pty.
# Extra arguments go to `dotnet test` (e.g. --filter FullyQualifiedName~StartTests).
set -eu
cd "$(dirname "$0")/.."
shim_dir=${TMPDIR:-/tmp}/ptyshim
mkdir -p "$shim_dir"
[ -f "$shim_dir/ptyshim.so" ] || gcc -shared -fPIC -o "$shim_dir/ptyshim.so" ../shared/serial/ptyshim.c -ldl
export LD_PRELOAD="$shim_dir/ptyshim.so"
export MONO_IOMAP=all
exec xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" dotnet test tests/GARVONO.Tests.vbproj "$@"
