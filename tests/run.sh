#!/usr/bin/env bash
# The test command: installs what is missing (Mono, Xvfb, PostgreSQL), builds, starts the stand-in
# database and runs all the tests under Xvfb, one at a time on one thread; its last line is
# 'N passed, N failed'.
set -uo pipefail
cd "$(dirname "$0")/.."
need=()
command -v mono >/dev/null || need+=(mono-complete)
command -v xvfb-run >/dev/null || need+=(xvfb xauth)
[ -x /usr/lib/postgresql/15/bin/initdb ] || need+=(postgresql)
if [ ${#need[@]} -gt 0 ]; then
  sudo=; [ "$(id -u)" = 0 ] || sudo=sudo
  $sudo apt-get update -qq && DEBIAN_FRONTEND=noninteractive $sudo apt-get install -y -qq "${need[@]}" >/dev/null || exit 1
fi
dotnet build tests -nologo -v q || exit 1
bash stubs/baza/start.sh || exit 1
trap 'bash stubs/baza/start.sh stop' EXIT
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.16.3/tools/nunit3-console.exe
# The tests' own home folder: Mono's registry and the exported files go there.
home=$(mktemp -d)
HOME=$home MONO_IOMAP=all xvfb-run -a mono "$runner" tests/bin/Debug/net48/JKOPT2JPK3.Testy.dll \
  --inprocess --workers=0 --noresult --labels=Before | tee "$home/wynik.txt"
rc=$?
grep -m1 'Test Count:' "$home/wynik.txt" | sed -E 's/.*Passed: ([0-9]+), Failed: ([0-9]+).*/\1 passed, \2 failed/'
exit $rc
