#!/bin/sh
# Builds both programs, their stand-ins and tests, then runs every test under Mono inside xvfb-run.
set -e
cd "$(dirname "$0")"
dotnet build GOLD.slnx -nologo -v q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48"
export MONO_IOMAP=all PATH="$PWD/stubs:$PATH" MONO_HELP_VIEWER="$PWD/stubs/notepad.exe"
status=0
log=$(mktemp)
for dll in */tests/bin/Debug/net48/*.Tests.dll; do
  dir=$(dirname "$dll")
  cp "$runner"/* "$dir"/   # run from the tests' folder, so Application.StartupPath is the programs' folder
  (cd "$dir" && xvfb-run -a mono xunit.console.exe "$(basename "$dll")" -noappdomain -parallel none) 2>&1 | tee -a "$log" || status=1
done
# the plain closing line: N passed, N failed
awk '/Total: /{gsub(",","");t+=$3;e+=$5;f+=$7;s+=$9} END{printf "tests: %d passed, %d failed, %d skipped\n",t-e-f-s,e+f,s; if(t==0||e+f>0)exit 1}' "$log" || status=1
exit $status
