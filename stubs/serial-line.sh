# Sourced by start.sh and tests/run: the serial-line stand-in. Builds the unit stand-in and the
# ioctl shim, then starts the unit on a socat pseudo-terminal pair linked as /dev/ttyUSB0. The
# unit is stopped when the calling script ends. run_mono EXE runs a program from its own folder
# under Mono with the shim loaded, under Xvfb where no display is set.
stubs="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
dotnet build "$stubs/Unit/Unit.vbproj" -nologo -v q >/dev/null
mkdir -p "$stubs/ptyshim/bin"
SHIM="$stubs/ptyshim/bin/ptyshim.so"
gcc -shared -fPIC -o "$SHIM" "$stubs/ptyshim/ptyshim.c" -ldl
socat pty,raw,echo=0,link=/dev/ttyUSB0 EXEC:"mono $stubs/Unit/bin/Debug/net48/Unit.exe" &
unit_pid=$!
trap 'kill $unit_pid 2>/dev/null' EXIT
for _ in $(seq 50); do [ -e /dev/ttyUSB0 ] && break; sleep 0.1; done
run_mono() {
    cd "$(dirname "$1")"
    local run=(env MONO_IOMAP=all LD_PRELOAD="$SHIM" mono "$(basename "$1")")
    [ -n "${DISPLAY:-}" ] || run=(xvfb-run -a "${run[@]}")
    "${run[@]}"
}
