#!/bin/sh
# Builds the native stand-ins libuser32.so and libwinmm.so with the machine's gcc.
# Usage: build.sh [output-folder]   (default: ./bin beside this script)
set -e
here=$(cd "$(dirname "$0")" && pwd)
out=${1:-$here/bin}
mkdir -p "$out"
gcc -shared -fPIC -O2 -Wall -o "$out/libuser32.so" "$here/user32.c"
gcc -shared -fPIC -O2 -Wall -o "$out/libwinmm.so" "$here/winmm.c"
echo "built $out/libuser32.so $out/libwinmm.so"
