#!/bin/bash
# Builds every part (Aldevo.sln) and runs all tests under Mono.
# Starts Xvfb (display :99) and cupsd with its PDF printer where they aren't running.
set -eo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
if [ -z "$DISPLAY" ]; then
    export DISPLAY=:99
    if ! pgrep -f "Xvfb :99" >/dev/null; then
        Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
        sleep 2
    fi
fi
pgrep -x cupsd >/dev/null || cupsd
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
dotnet build Aldevo.sln
# The SQL Server stand-in's tools on the PATH.
export PATH="$PWD/stubs/SqlTools/bin:$PATH"
# Mono's test host has aborted with a native heap error ("double free or corruption", "free(): invalid next
# size") in about 1 of 20 whole runs here, at a different test each time; such a run is run once more.
for attempt in 1 2; do
    # Each run is a new machine: an empty registry of its own (Mono keeps HKEY_LOCAL_MACHINE in the folder that
    # MONO_REGISTRY_PATH names) and an empty default catalog folder for the stand-in.
    export MONO_REGISTRY_PATH=$(mktemp -d) ALDEVO_DB_DIR=$(mktemp -d)
    # The SQL Server stand-in's setup (registry entries and folders of the instance Apply10).
    mono stubs/SqlTools/bin/SqlServerSetup.exe
    log=$(mktemp)
    set +e
    # A test that waits longer than 10 minutes (a message box no one answers) ends the run as failed.
    dotnet test Aldevo.sln --no-build --blame-hang-timeout 10m --blame-hang-dump-type none 2>&1 | tee "$log"
    rc=${PIPESTATUS[0]}
    set -e
    grep -q "Test host process crashed" "$log" || break
    rm -f "$log"
done
summary=$(grep -E "(Passed|Failed)! +- +Failed: " "$log" | tail -1)
failed=$(sed -E 's/.*Failed: +([0-9]+).*/\1/' <<<"$summary")
passed=$(sed -E 's/.*Passed: +([0-9]+).*/\1/' <<<"$summary")
rm -f "$log"
echo "tests: ${passed:-0} passed, ${failed:-0} failed"
exit $rc
