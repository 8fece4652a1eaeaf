#!/usr/bin/env bash
# Starts SelmeLin here: builds it, creates the databases from src/Sql in data/ (kept between runs),
# starts the SQL Server stand-in, and runs the program under Mono (under Xvfb when there is no
# display), with the Windows folders the code reads pointed at folders of this machine.
set -u
cd "$(dirname "$0")/.."
grep -qE "^127\.0\.0\.1[[:space:]]+SQLSERVER\b" /etc/hosts || echo "127.0.0.1 SQLSERVER" >> /etc/hosts
dotnet build -v q -nologo src/SelmeLin.vbproj -o out/app || exit 1
dotnet build -v q -nologo stubs/SqlServer/SqlServer.vbproj -o out/sqlserver || exit 1
# Hosts the program calls, installed by name: xcalc (toolbar button 4 looks for Calc.exe under
# programfiles), xdg-open with mupdf (button 8 opens a PDF), an SMTP server (Python's smtpd
# DebuggingServer on localhost:2525; point OpePrm's SMTP columns at localhost and 2525).
command -v xcalc >/dev/null && command -v xdg-open >/dev/null && command -v mupdf >/dev/null || \
  { apt-get update -qq; DEBIAN_FRONTEND=noninteractive apt-get install -y -qq x11-apps xdg-utils mupdf >/dev/null; }
mkdir -p data "data/pf/Utilerias Sierra/Utilerias de Base de Datos SQL" "data/pf/Sistemas SIERRA/Solicitud de Licencias"
ln -sf "$(command -v xcalc)" "data/pf/Sistemas SIERRA/Solicitud de Licencias/Calc.exe"
python3 -W ignore -m smtpd -n -c DebuggingServer localhost:2525 > data/smtp.log 2>&1 &
smtp=$!
for bd in BDSeg BDAut BDPol; do [ -f "data/$bd.db" ] || sqlite3 "data/$bd.db" < "src/Sql/$bd.sql"; done
[ -f data/BDOpe_0001_2026.db ] || sqlite3 data/BDOpe_0001_2026.db < src/Sql/BDOpe.sql
dotnet out/sqlserver/SqlServerStandIn.dll data > data/sqlserver.log 2>&1 &
svr=$!
trap 'kill $svr $smtp 2>/dev/null' EXIT
sleep 2
run=(env MONO_IOMAP=all programfiles="$PWD/data/pf" processor_architecture=x86 mono out/app/SelmeLin.exe)
if [ -n "${DISPLAY:-}" ]; then "${run[@]}"; else xvfb-run -a -s "-screen 0 1280x1024x24" "${run[@]}"; fi
