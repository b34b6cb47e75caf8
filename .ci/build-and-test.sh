#!/usr/bin/env bash
# Builds every part (JKSuite.slnx) and runs all xunit test projects under Mono with Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build JKSuite.slnx -c Release -nologo -v minimal
runner_dir="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48"
mapfile -t assemblies < <(find . -path '*/tests/bin/Release/net48/*.Tests.dll' | sort)
# A fresh HOME gives each run an empty Mono registry (~/.mono/registry), as on a new machine.
export HOME="$(mktemp -d)"
# No sound card here: ALSA's null device plays 009's voice messages (Mono's SoundPlayer waits for a device).
echo 'pcm.!default { type null }' > "$HOME/.asoundrc"
# The SQL Server stand-in (stubs/SqlServer) for the tests, with its data folder in that HOME.
export SQL_STANDIN_PORT="${SQL_STANDIN_PORT:-14330}"
mkdir -p "$HOME/sql"
mono stubs/SqlServer/bin/Release/net48/SqlServer.exe "$SQL_STANDIN_PORT" "$HOME/sql" > "$HOME/sql/server.log" 2>&1 &
sql_pid=$!
# A local SMTP sink (Python's smtpd, which prints each message it gets) for the mail that 004 sends.
export SMTP_STANDIN_PORT="${SMTP_STANDIN_PORT:-2525}" SMTP_LOG="$HOME/smtp.log"
/usr/bin/python3 -u -W ignore -m smtpd -n -c DebuggingServer "127.0.0.1:$SMTP_STANDIN_PORT" > "$SMTP_LOG" 2>&1 &
smtp_pid=$!
# A local FTP server (Debian's python3-pyftpdlib; user jk, password haslo) for 004's upload.
export FTP_STANDIN_PORT="${FTP_STANDIN_PORT:-2121}" FTP_DIR="$HOME/ftp"
mkdir -p "$FTP_DIR"
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p "$FTP_STANDIN_PORT" -w -d "$FTP_DIR" -u jk -P haslo > "$HOME/ftp.log" 2>&1 &
ftp_pid=$!
trap 'kill $sql_pid $smtp_pid $ftp_pid 2>/dev/null || true' EXIT
for _ in $(seq 50); do (echo > "/dev/tcp/127.0.0.1/$SQL_STANDIN_PORT") 2>/dev/null && break; sleep 0.2; done
status=0
n=0
for a in "${assemblies[@]}"; do
  # The runner is copied beside each test assembly, so that the program's folder
  # (My.Application.Info.DirectoryPath: its .sql files, logs) is the test's output folder.
  dir="$(dirname "$a")"
  cp "$runner_dir"/xunit.* "$dir"/
  n=$((n + 1))
  rc=0
  LANG=pl_PL.UTF-8 xvfb-run -a -s "-screen 0 1280x1024x24" mono "$dir/xunit.console.exe" "$a" -parallel none -noshadow -noappdomain -xml "$HOME/results-$n.xml" || rc=$?
  # Mono's WinForms can crash while the runner exits (a tray icon's finalizer, after the results are
  # written): the results file decides then; without it the runner's code stands.
  [ -s "$HOME/results-$n.xml" ] || status=$rc
done
python3 - "$HOME"/results-*.xml <<'PY' || status=1
import sys, xml.etree.ElementTree as ET
a = [x for f in sys.argv[1:] for x in ET.parse(f).getroot().iter("assembly")]
p = sum(int(x.get("passed", 0)) for x in a)
f = sum(int(x.get("failed", 0)) + int(x.get("errors", 0)) for x in a)
s = sum(int(x.get("skipped", 0)) for x in a)
print(f"{p} passed, {f} failed, {s} skipped")
sys.exit(1 if f else 0)
PY
exit $status
