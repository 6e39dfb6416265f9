#!/bin/sh
# Builds the native stand-ins for the Windows DLLs that Regul5 calls (kernel32, user32, winmm,
# the K8061 card, Propellent) as libkernel32.so, libuser32.so, libwinmm.so, libk8061.so and
# libPropellent.so into the folder given (the folder of Regul5.exe, where Mono looks for them),
# and the two libraries preloaded into mono: libptyserial.so and libwinpath.so. Needs gcc and
# libx11-dev. gdi32 (BitBlt) needs none: Mono maps gdi32.dll to libgdiplus, which has BitBlt.
# Usage: stubs/native/build.sh OUTPUT_FOLDER
set -e
out="${1:?usage: $0 OUTPUT_FOLDER}"
src="$(cd "$(dirname "$0")" && pwd)"
mkdir -p "$out"
gcc -O2 -Wall -shared -fPIC -o "$out/libkernel32.so" "$src/kernel32.c"
gcc -O2 -Wall -shared -fPIC -o "$out/libuser32.so" "$src/user32.c" -lX11
gcc -O2 -Wall -shared -fPIC -o "$out/libwinmm.so" "$src/winmm.c"
# I/O cards: the K8061 loopback card, Propellent, and the modem lines that the
# simulated serial boards on pseudo-terminals lack (preload libptyserial.so into mono to use them).
gcc -O2 -Wall -shared -fPIC -o "$out/libk8061.so" "$src/k8061.c"
gcc -O2 -Wall -shared -fPIC -o "$out/libPropellent.so" "$src/propellent.c"
gcc -O2 -Wall -shared -fPIC -o "$out/libptyserial.so" "$src/ptyserial.c" -ldl
# Backslash paths in libgdiplus's file opens (preload libwinpath.so into mono, like libptyserial.so).
gcc -O2 -Wall -shared -fPIC -o "$out/libwinpath.so" "$src/winpath.c" -ldl
