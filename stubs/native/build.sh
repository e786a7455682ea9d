#!/usr/bin/env bash
# Builds the native stand-ins for avifil32.dll and kernel32.dll into stubs/native/bin/
# (AlneNix.csproj runs this before it builds and copies them beside AlneNix.dll).
set -euo pipefail
cd "$(dirname "$0")"
mkdir -p bin
for lib in avifil32 kernel32; do
  if [ ! -f bin/lib$lib.so ] || [ $lib.c -nt bin/lib$lib.so ]; then
    gcc -shared -fPIC -O2 -Wall -o bin/lib$lib.so $lib.c
  fi
done
