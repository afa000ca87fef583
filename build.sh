#!/bin/sh
# Builds GetWebCode, 懒人读书 and the stand-ins into run/, then the tests, and runs the tests
# under Mono with the browser stand-in (a display is needed: run it under xvfb-run).
set -e
cd "$(dirname "$0")"
for project in GetWebCode/GetWebCode.vbproj stubs/mono-webkit/mono-webkit.vbproj 懒人读书/懒人读书.vbproj; do
    dotnet build -nologo -v q "$project"
done
if [ -f tests/tests.vbproj ]; then
    dotnet build -nologo -v q tests/tests.vbproj
    cd tests/bin
    MONO_BROWSER_ENGINE=webkit MONO_PATH="$PWD" mono xunit.console.exe tests.dll -parallel none "$@"
fi
