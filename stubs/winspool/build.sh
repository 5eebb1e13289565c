#!/usr/bin/env bash
# Builds the winspool.drv stand-in: build.sh <output folder> puts libwinspool.so there (gcc, libcups2).
set -e
out="${1:-.}"
gcc -shared -fPIC -O2 -o "$out/libwinspool.so" "$(dirname "$0")/winspool.c" -l:libcups.so.2
