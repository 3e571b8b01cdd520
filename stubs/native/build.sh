#!/bin/bash
# Builds the native stand-ins for the Windows DLLs (one C file each) into stubs/native/lib.
# Callers put that folder on LD_LIBRARY_PATH. DLL names that differ only in case or carry
# another extension get a link (User32.dll -> libUser32.so, hhctrl.ocx -> libhhctrl.ocx.so).
set -e
cd "$(dirname "$0")"
mkdir -p lib
for c in *.c; do
  n=${c%.c}
  [ lib/lib$n.so -nt $c ] || gcc -shared -fPIC -O2 -o lib/lib$n.so $c
done
ln -sf libuser32.so lib/libUser32.so
ln -sf libuser32.so lib/libUSER32.so
ln -sf libhhctrl.so lib/libhhctrl.ocx.so
