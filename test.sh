#!/bin/sh
# Builds everything and runs the tests under Xvfb. The tests run from a fresh copy of bin/ (they change
# its databases), as a new user: HOME, Mono's machine registry and TMPDIR are empty folders of that copy,
# which goes when the run ends.
set -e
cd "$(dirname "$0")"
dotnet build Boss.slnx -nologo -v q -clp:ErrorsOnly
run=$(mktemp -d /tmp/boss-tests.XXXXXX)
trap 'rm -rf "$run"' EXIT
cp -r bin/. "$run/"
cp -r tests/bin/. "$run/"
mkdir -p "$run/home" "$run/machine-registry" "$run/tmp"
export HOME="$run/home" MONO_REGISTRY_PATH="$run/machine-registry" TMPDIR="$run/tmp" MONO_IOMAP=all PATH="$PWD/stubs/bin:$PATH"
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$run/xunit.console.exe" "$run/BossTests.dll" -parallel none -appdomains denied -noshadow "$@"
