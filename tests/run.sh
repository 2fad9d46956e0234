#!/bin/bash
# Builds both programs, the video site stand-in and the tests, starts the stand-in, and runs the
# tests under Mono in an X display of their own. Needs what .ci/run installs.
set -e
cd "$(dirname "$0")/.."
dotnet build stubs/VideoSite/VideoSite.vbproj -nologo -v q
dotnet build tests/ELTAZA.Tests.vbproj -nologo -v q
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)

# conv2 lower-cases its input path, so the temporary folder's name is in lower case.
work=/tmp/eltaza-tests-$$
mkdir -p $work/tmp $work/home
port=$(python3 -c 'import socket; s = socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])')
mono stubs/VideoSite/bin/Debug/net48/VideoSite.exe $port &
site=$!
trap 'kill $site; rm -rf $work' EXIT
until (exec 3<>/dev/tcp/127.0.0.1/$port && printf 'GET / HTTP/1.0\r\n\r\n' >&3 && cat <&3 >/dev/null) 2>/dev/null; do sleep 0.2; done

export HOME=$work/home tmp=$work/tmp MONO_IOMAP=all PATH=$PWD/stubs:$PATH LANG=C.UTF-8 http_proxy=http://127.0.0.1:$port
# -noreset: an X server that resets when its last client leaves drops a program that connects just then.
xvfb-run -a -s "-screen 0 1024x768x24 -noreset" mono "$runner" tests/bin/Debug/net48/ELTAZA.Tests.exe -noshadow -xml $work/results.xml "$@"
# A test that ends the process (the program's End) leaves no results: that run fails.
python3 -c 'import sys, xml.etree.ElementTree as t; a = t.parse(sys.argv[1]).find("assembly"); print(a.get("passed"), "passed,", a.get("failed"), "failed")' $work/results.xml
