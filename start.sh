#!/bin/sh
# Starts one of the programs from bin/ (build first with ./test.sh or dotnet build Boss.slnx):
#   ./start.sh            the main program (Bossman)
#   ./start.sh stSysMon   (or stNetConOne, stBossFolderGuard)
cd "$(dirname "$0")"
export MONO_IOMAP=all PATH="$PWD/stubs/bin:$PATH"
exec mono "bin/${1:-Bossman}.exe"
