#!/usr/bin/env bash
# Builds all four parts and runs every test under Mono and Xvfb; the last line is "N passed, N failed".
# Arguments go to the xunit runner (e.g. -class Tests.ConnectTests); BUILDROOT moves the build (Directory.Build.props).
set -o pipefail
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -nologo -v q -clp:ErrorsOnly || exit 1
runner=$(find "$(dotnet nuget locals global-packages --list | sed 's/^[^:]*: *//')"xunit.runner.console/2.9.3/tools/net472 -name xunit.console.exe | head -1)
out=${BUILDROOT:+$BUILDROOT/Tests/bin/Debug/net48}
out=${out:-tests/bin/Debug/net48}
# The runner goes beside the tests, so that Application.StartupPath is the folder that holds
# EldaRix.exe's files (vncscan.mdb.bak, the stubs/bin tools) as it does for the program.
cp "$(dirname "$runner")"/xunit.* "$out/"
rm -f "$out/results.xml"
# A home of their own: the tests' settings roots, Mono's registry and the program's My Documents
# start empty, whatever an earlier run or a user of this machine left in ~.
home=$(mktemp -d)
# Every start checks the maker's site for updates; the proxy on this machine's loopback (nothing
# listens there) keeps that request, and its name lookup, off the network. The tests' computer
# names (rdphost, pc01.lab.local ...) are looked up too: with no attempts, the resolver asks no name
# server and only /etc/hosts answers.
(cd "$out" && HOME="$home" PATH="$PWD:$PATH" MONO_IOMAP=all RES_OPTIONS=attempts:0 http_proxy=http://127.0.0.1:9 no_proxy=127.0.0.1,localhost timeout 1800 xvfb-run -a -s "-screen 0 1280x1024x24" mono xunit.console.exe Tests.dll -noshadow -noappdomain -parallel none -xml results.xml "$@")
rm -rf "$home"
python3 - "$out/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    a = ET.parse(sys.argv[1]).getroot().find("assembly")
    passed, failed = int(a.get("passed")), int(a.get("failed")) + int(a.get("errors", 0))
except Exception:
    passed, failed = 0, 1
print(f"{passed} passed, {failed} failed")
sys.exit(1 if failed or not passed else 0)
PY
