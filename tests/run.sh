#!/usr/bin/env bash
# The test command: builds the program, its stand-ins and the tests, then runs the tests under Mono and Xvfb with
# a fresh HOME (the stand-in game is prepared there). Ends with the line "N passed, N failed". Arguments go to the
# xunit console runner (e.g. -class LordeTra.Tests.StartTests).
set -eo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/LordeTra.Tests -nologo -v q
export HOME=$(mktemp -d) MONO_IOMAP=all
set +e
xvfb-run -a -s "-screen 0 1400x1000x24" mono tests/LordeTra.Tests/bin/Debug/net48/xunit.console.exe tests/LordeTra.Tests/bin/Debug/net48/LordeTra.Tests.dll -parallel none -noshadow -noappdomain -xml "$HOME/results.xml" "$@"
Code=$?
set -e
python3 - "$HOME/results.xml" <<'PY'
import sys, xml.etree.ElementTree as E
a = E.parse(sys.argv[1]).getroot().find("assembly")
print(f"{int(a.get('passed'))} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed")
PY
exit $Code
