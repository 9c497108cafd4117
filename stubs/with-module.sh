#!/usr/bin/env bash
# Runs COMMAND with the Z-D-OUT stand-in (stubs/ZdoutModule) on the pseudo serial port
# /dev/ttyUSB9, in a private mount namespace where each /dev/ttyS* (the console line)
# is /dev/null, so nothing under it can reach the real ones.
# usage: stubs/with-module.sh [--no-module] [--addr N] [--fw N] [--dip N] [--] COMMAND ARGS...
# Exports LD_PRELOAD (stubs/ptyfix.so), ZDOUT_MODULE_TTY (the module's end of the pty
# pair) and ZDOUT_MODULE_EXE; exits with COMMAND's exit code.
set -u
ROOT=$(cd "$(dirname "$(readlink -f "${BASH_SOURCE[0]}")")/.." && pwd)
LINK=/dev/ttyUSB9
EXE=$ROOT/stubs/ZdoutModule/bin/Debug/net48/ZdoutModule.exe
die() { echo "with-module.sh: $*" >&2; exit 2; }

if [ "${ZDOUT_IN_NS:-}" != $$ ]; then
  [ "$(id -u)" = 0 ] || die "needs root (unshare -m, mount --bind)"
  export ZDOUT_IN_NS=$$   # unshare without --fork keeps this PID
  exec unshare -m --propagation private "$ROOT/stubs/with-module.sh" "$@"
fi
unset ZDOUT_IN_NS

module=1 margs=()
while [ $# -gt 0 ]; do
  case $1 in
    --no-module) module=0; shift ;;
    --addr|--fw|--dip) [ $# -ge 2 ] || die "$1 needs a value"; margs+=("$1" "$2"); shift 2 ;;
    --) shift; break ;;
    -*) die "unknown option $1" ;;
    *) break ;;
  esac
done
[ $# -gt 0 ] || die "usage: with-module.sh [--no-module] [--addr N] [--fw N] [--dip N] [--] COMMAND ARGS..."
[ -f "$ROOT/stubs/ptyfix.so" ] || die "stubs/ptyfix.so missing: run .ci/install.sh"
[ $module = 0 ] || [ -f "$EXE" ] || die "$EXE missing: dotnet build stubs/ZdoutModule/ZdoutModule.vbproj"
if [ -L $LINK ] && [ ! -e $LINK ]; then rm -f $LINK   # stale link of an earlier run
elif [ -e $LINK ] || [ -L $LINK ]; then die "$LINK already exists; not touching it"; fi

for t in /dev/ttyS*; do
  [ -e "$t" ] || continue
  mount --bind /dev/null "$t" || die "cannot hide $t"
done

DIR=$(mktemp -d /tmp/zdout-module.XXXXXX)
SPID= MPID= CPID=
cleanup() {
  [ -z "$CPID" ] || kill "$CPID" 2>/dev/null
  [ -z "$MPID" ] || kill "$MPID" 2>/dev/null
  [ -z "$SPID" ] || kill "$SPID" 2>/dev/null
  [ -z "$CPID$MPID$SPID" ] || wait $CPID $MPID $SPID 2>/dev/null
  [ ! -L $LINK ] || rm -f $LINK
  rm -rf "$DIR"
}
trap cleanup EXIT
trap 'exit 143' TERM
trap 'exit 130' INT

socat pty,raw,echo=0,link=$LINK "pty,raw,echo=0,link=$DIR/module" & SPID=$!
for i in $(seq 50); do [ -L $LINK ] && [ -L "$DIR/module" ] && break; sleep 0.1; done
[ -L $LINK ] && [ -L "$DIR/module" ] || die "socat did not make the pty pair"

if [ $module = 1 ]; then
  mono "$EXE" "$DIR/module" "${margs[@]}" > "$DIR/module.out" & MPID=$!
  for i in $(seq 300); do
    grep -q '^ready' "$DIR/module.out" && break
    kill -0 $MPID 2>/dev/null || die "the stand-in exited"
    sleep 0.1
  done
  grep -q '^ready' "$DIR/module.out" || die "the stand-in did not get ready"
fi

export LD_PRELOAD=$ROOT/stubs/ptyfix.so${LD_PRELOAD:+:$LD_PRELOAD}
export ZDOUT_MODULE_TTY=$DIR/module ZDOUT_MODULE_EXE=$EXE
"$@" <&0 & CPID=$!   # in the background so that a TERM reaches the trap at once
wait $CPID; rc=$?; CPID=
exit $rc
