#!/bin/sh
# Starts one of the programs from bin/ (build first with ./test.sh or dotnet build Boss.slnx):
#   ./start.sh            the main program (Bossman)
#   ./start.sh stSysMon   (or stNetConOne, stBossFolderGuard)
# The registry keys a Windows installation has are made first (stubs/Desktop/windows-keys.reg).
cd "$(dirname "$0")"
export MONO_IOMAP=all PATH="$PWD/stubs/bin:$PATH"
mono bin/regedit.exe /s stubs/Desktop/windows-keys.reg
exec mono "bin/${1:-Bossman}.exe"
