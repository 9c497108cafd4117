#!/usr/bin/env bash
# Installs from Debian what building, testing and running EasyZDOUT needs; does nothing when all is there.
set -e
need=""
command -v mono >/dev/null && command -v monodis >/dev/null || need="$need mono-complete"
command -v xvfb-run >/dev/null || need="$need xvfb xauth"
command -v socat >/dev/null || need="$need socat"
command -v gcc >/dev/null || need="$need gcc"
if [ -n "$need" ]; then
  export DEBIAN_FRONTEND=noninteractive
  apt-get update -q
  apt-get install -y -q $need
fi
cd "$(dirname "$0")/.."
[ stubs/ptyfix.so -nt stubs/ptyfix.c ] || gcc -shared -fPIC -O2 -o stubs/ptyfix.so stubs/ptyfix.c -ldl
