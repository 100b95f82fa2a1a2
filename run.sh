#!/bin/bash
# ./run.sh test    build both parts and run every test (starts Xvfb and the stand-ins)
# ./run.sh start   start part 001 on a fresh local database, with the stand-ins
# ./run.sh backup  start part 002 (backs up the SMGS.mdb beside part 001)
set -e
cd "$(dirname "$0")"
ROOT=$PWD
export MONO_IOMAP=all
APP=$ROOT/001_STUDENTMANAGEMENTSYSTEM/src/bin/Debug/net48
LOGS=${TMPDIR:-/tmp}/smgs-logs; mkdir -p "$LOGS"

build() {
  for p in 002_DigitalSchoolBackUp/tests/DigitalSchoolBackUp.Tests.vbproj 001_STUDENTMANAGEMENTSYSTEM/tests/STUDENTMANAGEMENTSYSTEM.Tests.vbproj stubs/*/*.vbproj; do
    [ -f "$p" ] && dotnet build -nologo -v q "$p" >/dev/null
  done
}

services() {
  if [ -z "$DISPLAY" ]; then
    Xvfb :99 -screen 0 1280x1024x24 >"$LOGS/xvfb.log" 2>&1 &
    export DISPLAY=:99; sleep 1
  fi
}

case "$1" in
  test)
    build
    services
    status=0; passed=0; failed=0
    for t in 002_DigitalSchoolBackUp/tests 001_STUDENTMANAGEMENTSYSTEM/tests; do
      out=$t/bin/Debug/net48
      cp "$HOME"/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/* "$out"/
      dll=$(basename "$(ls $t/*.vbproj)" .vbproj).dll
      (cd "$out" && mono xunit.console.exe "$dll" -parallel none -noshadow) | tee "$LOGS/test.log" | grep -v "^\s*at " || status=1
      total=$(grep -o "Total: [0-9]*" "$LOGS/test.log" | grep -o "[0-9]*" || echo 0)
      bad=$(grep -o "Failed: [0-9]*" "$LOGS/test.log" | grep -o "[0-9]*" || echo 0)
      errs=$(grep -o "Errors: [0-9]*" "$LOGS/test.log" | grep -o "[0-9]*" || echo 0)
      passed=$((passed + total - bad)); failed=$((failed + bad + errs))
    done
    echo "$passed passed, $failed failed"
    [ $failed -eq 0 ] && exit $status || exit 1
    ;;
  start)
    dotnet build -nologo -v q 001_STUDENTMANAGEMENTSYSTEM/src/STUDENTMANAGEMENTSYSTEM.vbproj >/dev/null
    services
    rm -f "$APP/SMGS.mdb"; sqlite3 "$APP/SMGS.mdb" < "$APP/SMGS.sql"
    cd "$APP" && exec mono STUDENTMANAGEMENTSYSTEM.exe
    ;;
  backup)
    dotnet build -nologo -v q 002_DigitalSchoolBackUp/src/DigitalSchoolBackUp.vbproj >/dev/null
    services
    B=$ROOT/002_DigitalSchoolBackUp/src/bin/Debug/net48
    [ -f "$APP/SMGS.mdb" ] && cp "$APP/SMGS.mdb" "$B/"
    cd "$B" && exec mono DigitalSchoolBackUp.exe
    ;;
  *) sed -n 2,4p "$0"; exit 2 ;;
esac
