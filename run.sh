#!/usr/bin/env bash
# Builds talking and the native stand-ins (stubs/), lays out a working folder in which the
# Windows paths C:\q_talk_E\... are plain file names, and starts the program there under Mono.
#   bash run.sh        start the program in run/ (files already there, saved phrases, are kept)
#   bash run.sh test   build and run the tests in a fresh testrun/
set -e
cd "$(dirname "$0")"
top=$PWD

mkdir -p build
for lib in user32 AquesTalk2 AqKanji2Koe; do
    gcc -shared -fPIC -O2 -o "build/lib$lib.so" "stubs/$lib.c"
done

# layout DIR: q_talk_E/ and the stand-ins' voice file under their backslashed names in DIR
layout() {
    mkdir -p "$1/C:\\q_talk_E" "$1/C:\\q_talk_E\\data"
    (cd q_talk_E && find . -type f) | while read -r f; do
        name="C:\\q_talk_E\\$(echo "${f#./}" | tr / '\\')"
        [ -e "$1/$name" ] || cp "q_talk_E/$f" "$1/$name"
    done
    [ -e "$1/C:\\q_talk_E\\phont\\aq_f1c.phont" ] || cp stubs/phont/aq_f1c.phont "$1/C:\\q_talk_E\\phont\\aq_f1c.phont"
}

export LD_LIBRARY_PATH="$top/build${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
export ALSA_CONFIG_PATH="$top/stubs/asound.conf"

if [ "$1" = test ]; then
    dotnet build tests/talking.Tests.vbproj -c Release -nologo -v q
    rm -rf testrun
    layout testrun
    cp -r tests/bin/Release/net48/. testrun/   # the runner works in the test assembly's folder
    cd testrun
    export XDG_CONFIG_HOME="$PWD/.config" XDG_DATA_HOME="$PWD/.local"
    packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
    runner="$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
    exec xvfb-run -a mono "$runner" talking.Tests.dll -parallel none -noappdomain
fi

dotnet build src/talking.vbproj -c Release -nologo -v q
layout run
cd run
exec mono "$top/src/bin/Release/net48/talking.exe"
