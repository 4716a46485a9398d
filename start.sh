#!/bin/sh
# Starts one of the programs from bin/ (build first with ./test.sh or dotnet build Boss.slnx):
#   ./start.sh            the main program (Bossman)
#   ./start.sh stSysMon   (or stNetConOne, stBossFolderGuard)
#   ./start.sh OpenDialog <dialog> [arguments]   the example that opens a dialog (see README)
# The folders of a Windows installation stand in $BOSS_WINDOWS (by default ~/.local/share/boss-windows):
# the Windows folder (SystemRoot) and the user's Favorites, Cookies and Startup folders, recorded in the
# registry where Windows keeps them, a Temp folder as TEMP, and the machine's registry hive. The registry
# keys a Windows installation has are made at the first start (stubs/Desktop/windows-keys.reg).
cd "$(dirname "$0")"
win=${BOSS_WINDOWS:-${XDG_DATA_HOME:-$HOME/.local/share}/boss-windows}
mkdir -p "$win/Windows/system32" "$win/Favorites" "$win/Cookies" "$win/Startup" "$win/Temp"
# and the common (all users') Startup folder, recorded in the machine's Shell Folders as Windows does
mkdir -p "$win/Common Startup"
export MONO_IOMAP=all PATH="$PWD/stubs/bin:$PATH" TEMP="$win/Temp"
export MONO_REGISTRY_PATH="${MONO_REGISTRY_PATH:-$win/machine-registry}"
cat > "$win/folders.reg" <<REG
Windows Registry Editor Version 5.00

[HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion]
"SystemRoot"="$win/Windows"

[HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders]
"Common Startup"="$win/Common Startup"

[HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders]
"Favorites"="$win/Favorites"
"Cookies"="$win/Cookies"
"Startup"="$win/Startup"
REG
[ -f "$win/keys-made" ] || { mono bin/regedit.exe /s stubs/Desktop/windows-keys.reg && touch "$win/keys-made"; }
mono bin/regedit.exe /s "$win/folders.reg"
# The main program's Domain WhoIs page asks the WHOIS stand-in on 127.0.0.1 (bin/Bossman.exe.config): it is
# started in the background and stays; it ends at once when a server already listens on port 43.
[ "${1:-Bossman}" = Bossman ] && mono bin/WhoisServer.exe >/dev/null 2>&1 &
program="bin/${1:-Bossman}.exe"
[ $# -gt 0 ] && shift
exec mono "$program" "$@"
