#!/bin/sh
# Builds the suite and runs its tests under Xvfb; ends with a line "N passed, N failed".
set -e
cd "$(dirname "$0")"
./build.sh
dotnet build tests/PNCTests.vbproj -nologo -v q -clp:ErrorsOnly
# The runner runs from tests/out in the tests' own app domain: unloading a second domain at the end
# could abort a thread that is still playing a sound and make Mono abort. Its folder is then the one
# that My.Application.Info.DirectoryPath gives the programs under test.
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472"
cp "$runner"/xunit.console.exe "$runner"/xunit.console.exe.config "$runner"/xunit.runner.*.dll tests/out/
# The tests keep their registry (~/.mono/registry) and sound setting in a home of their own.
export HOME="$(mktemp -d)" MONO_IOMAP=all MONO_CONFIG="$PWD/bin/mono.config"
printf 'pcm.!default { type null }\n' > "$HOME/.asoundrc"
set +e
xvfb-run -a -s "-screen 0 1280x1024x24" mono tests/out/xunit.console.exe tests/out/PNCTests.dll -noshadow -parallel none -appdomains denied > tests/out/result.txt 2>&1
rc=$?
cat tests/out/result.txt
total=$(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' tests/out/result.txt | tail -1)
set -- $total
if [ -z "$1" ]; then echo "0 passed, 1 failed"; exit 1; fi
echo "$(($1 - $3 - $4)) passed, $(($2 + $3)) failed"
exit $rc
