#!/bin/bash
# ./run.sh test    build both parts and run every test (starts Xvfb and the stand-ins)
# ./run.sh start   start part 001 on a fresh local database, with the stand-ins
# ./run.sh backup  start part 002 (backs up the SMGS.mdb beside part 001)
set -e -o pipefail
cd "$(dirname "$0")"
ROOT=$PWD
export MONO_IOMAP=all
LOGS=${TMPDIR:-/tmp}/smgs-logs; mkdir -p "$LOGS"
export FONTCONFIG_FILE=$ROOT/stubs/Fonts/fonts.conf
# A pseudo-terminal has no DTR line: Mono's serial port is told to skip setting it (the phone stand-in's port).
sed 's#^\(\s*<dllmap dll="MonoPosixHelper" target=.*\)$#\t<dllmap dll="MonoPosixHelper" os="!windows"><dllentry dll="libc.so.6" name="set_signal" target="abs"/></dllmap>\n\1#' /etc/mono/config > "$LOGS/mono.config"
export MONO_CONFIG=$LOGS/mono.config
APP=$ROOT/001_STUDENTMANAGEMENTSYSTEM/src/bin/Debug/net48

build() {
  for p in 002_DigitalSchoolBackUp/tests/DigitalSchoolBackUp.Tests.vbproj 001_STUDENTMANAGEMENTSYSTEM/tests/STUDENTMANAGEMENTSYSTEM.Tests.vbproj stubs/*/*.vbproj; do
    [ -f "$p" ] || continue
    dotnet build -nologo -v q "$p" >"$LOGS/build.log" || { grep -E " error " "$LOGS/build.log" | sort -u; exit 1; }
  done
}

services() {
  if [ -z "$DISPLAY" ]; then
    Xvfb :99 -screen 0 1280x1024x24 >"$LOGS/xvfb.log" 2>&1 &
    export DISPLAY=:99; sleep 1
  fi
  # printers: CUPS with cups-pdf as the default printer (PDFs land in ~/PDF)
  pgrep -x cupsd >/dev/null || cupsd
  for i in $(seq 20); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.5; done
  lpstat -d 2>/dev/null | grep -q PDF || { lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null; lpadmin -d PDF; }
  # mail server: Debian's aiosmtpd on 127.0.0.1:25, keeping each message in the Maildir /tmp/mails
  pgrep -f "aiosmtpd -n -l 127.0.0.1:25" >/dev/null || /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox /tmp/mails >"$LOGS/smtpd.log" 2>&1 &
  # the phone: a pseudo-terminal pair (the program opens /tmp/smsphone) and the phone stand-in on the other end,
  # keeping each message in /tmp/smsphone.txt
  if ! pgrep -f "Phone.exe /tmp/smsphone-modem" >/dev/null; then
    socat -d -d pty,raw,echo=0,link=/tmp/smsphone pty,raw,echo=0,link=/tmp/smsphone-modem >"$LOGS/socat.log" 2>&1 &
    for i in $(seq 50); do [ -e /tmp/smsphone-modem ] && break; sleep 0.1; done
    mono stubs/Phone/bin/Debug/net48/Phone.exe /tmp/smsphone-modem /tmp/smsphone.txt >"$LOGS/phone.log" 2>&1 &
  fi
  # SQL Server stand-in on 127.0.0.1:14330, a fresh web database each run
  if ! pgrep -f "SqlServer.exe 14330" >/dev/null; then
    rm -f "$LOGS/SMGSWeb.db"
    mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe 14330 "$LOGS/SMGSWeb.db" 001_STUDENTMANAGEMENTSYSTEM/src/SMGSWeb.sql >"$LOGS/sqlserver.log" 2>&1 &
    for i in $(seq 40); do grep -q listening "$LOGS/sqlserver.log" && break; sleep 0.25; done
  fi
}

case "$1" in
  test)
    build
    services
    status=0; passed=0; failed=0
    for t in 002_DigitalSchoolBackUp/tests 001_STUDENTMANAGEMENTSYSTEM/tests; do
      out=$t/bin/Debug/net48
      cp "$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')"/xunit.runner.console/2.9.3/tools/net48/* "$out"/
      dll=$(basename "$(ls $t/*.vbproj)" .vbproj).dll
      (cd "$out" && timeout 1800 mono xunit.console.exe "$dll" -parallel none -noshadow) | tee "$LOGS/test.log" | grep -v "^\s*at " || status=1
      grep -q "Total: " "$LOGS/test.log" || { echo "$dll: the runner ended without its summary"; status=1; }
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
    dotnet build -nologo -v q stubs/SqlServer/SqlServer.vbproj >/dev/null
    dotnet build -nologo -v q stubs/Phone/Phone.vbproj >/dev/null
    services
    rm -f "$APP/SMGS.mdb"; sqlite3 "$APP/SMGS.mdb" < "$APP/SMGS.sql"
    # the text printer's port: a file on this machine
    sed -i 's|<value>LPT1</value>|<value>'"$LOGS"'/printer.txt</value>|' "$APP/STUDENTMANAGEMENTSYSTEM.exe.config"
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
