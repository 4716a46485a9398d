#!/bin/sh
# Starts one of the programs from bin/ (build first with ./test.sh or dotnet build Boss.slnx):
#   ./start.sh            the main program (Bossman)
#   ./start.sh stSysMon   (or stNetConOne, stBossFolderGuard)
cd "$(dirname "$0")"
export MONO_IOMAP=all PATH="$PWD/stubs/bin:$PATH"
# The main program's Domain WhoIs page asks the WHOIS stand-in on 127.0.0.1 (bin/Bossman.exe.config): it is
# started in the background and stays; it ends at once when a server already listens on port 43.
[ "${1:-Bossman}" = Bossman ] && mono bin/WhoisServer.exe >/dev/null 2>&1 &
exec mono "bin/${1:-Bossman}.exe"
