#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests; creates the databases from src/Sql in a fresh
# data folder; starts the SQL Server stand-in on 127.0.0.1:1433; runs the tests under Mono and
# Xvfb; stops the stand-in. Needs "127.0.0.1 SQLSERVER" in /etc/hosts (.ci/run adds it).
set -u
cd "$(dirname "$0")/.."
dotnet build -v q -nologo stubs/SqlServer/SqlServer.vbproj -o tests/out/sqlserver || exit 1
dotnet build -v q -nologo tests/SelmeLin.Tests/SelmeLin.Tests.vbproj -o tests/out/tests || exit 1
data=$(mktemp -d)
for bd in BDSeg BDAut BDPol; do sqlite3 "$data/$bd.db" < "src/Sql/$bd.sql"; done
sqlite3 "$data/BDOpe_0001_2026.db" < src/Sql/BDOpe.sql
dotnet tests/out/sqlserver/SqlServerStandIn.dll "$data" > tests/out/sqlserver.log 2>&1 &
svr=$!
trap 'kill $svr 2>/dev/null' EXIT
sleep 2
kill -0 $svr 2>/dev/null || { cat tests/out/sqlserver.log; echo "the SQL Server stand-in did not start"; exit 1; }
runner=$(find ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48 -name xunit.console.exe | head -1)
# A nursery this large keeps the collector (and Font finalizers, which race libgdiplus drawing
# on the UI thread and can crash Mono) out of the run. -noappdomain: unloading the tests' domain
# can deadlock Mono at exit (its timer thread is aborted while the runner exits).
MONO_GC_PARAMS=nursery-size=1g MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" \
  mono "$runner" tests/out/tests/SelmeLin.Tests.dll -parallel none -noshadow -noappdomain | tee tests/out/result.txt
rc=${PIPESTATUS[0]}
total=$(grep -oE "Total: [0-9]+" tests/out/result.txt | grep -oE "[0-9]+" || echo 0)
failed=$(grep -oE "Failed: [0-9]+" tests/out/result.txt | grep -oE "[0-9]+" || echo 0)
errors=$(grep -oE "Errors: [0-9]+" tests/out/result.txt | grep -oE "[0-9]+" || echo 0)
echo "$((total - failed)) passed, $((failed + errors)) failed"
exit $rc
