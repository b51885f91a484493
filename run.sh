#!/usr/bin/env bash
# Starts a Zentaza program (or builds and tests the suite) under Mono, with Xvfb when there is no display.
#   ./run.sh test                      build everything and run all tests
#   ./run.sh data                      make the data folder (DataDir) and create every database in it
#   ./run.sh "Zentaza Reprint" [args]  start a built program by its assembly name
#   ./run.sh service                   run the Zentaza_Service service (DispSrvTask) under mono-service
set -euo pipefail
ROOT="$(cd "$(dirname "$0")" && pwd)"
export MONO_IOMAP=all
DATADIR="${ZENTAZA_DATADIR:-/usr/share/Zentaza}"

with_display() {
  if [ -n "${DISPLAY:-}" ]; then "$@"; else xvfb-run -a -s "-screen 0 1280x1024x24" "$@"; fi
}

# What an installation lays into the data folder: the schema and the translations, each where it is missing.
lay_files() {
  mkdir -p "$DATADIR/Restore"
  [ -f "$DATADIR/DISPDDL.DB3" ] || cp "$ROOT/build/DISPDDL.DB3" "$DATADIR/"
  [ -f "$DATADIR/Translate2.txt" ] || cp "$ROOT/build/Translate2.txt" "$DATADIR/"
}

case "${1:-}" in
  test)
    cd "$ROOT"
    dotnet build Zentaza.sln -v q -nologo
    # Test projects run one after another: several start programs and scan the process list.
    with_display dotnet test Zentaza.sln --no-build -nologo -m:1 --blame-hang-timeout 8m
    ;;
  data)
    lay_files
    cd "$ROOT/build" && with_display mono UAC_Zentaza.exe DB_UPGRADE
    ;;
  service)
    # The service drives WinForms controls that are never shown, so it needs a display too.
    cd "$ROOT/build" && with_display mono-service --no-daemon -l:/tmp/DispSrvTask.lock DispSrvTask.exe
    ;;
  "" )
    sed -n '2,7p' "$0"; exit 2
    ;;
  *)
    name="$1"; shift
    if [ "$name" = UAC_Zentaza ]; then lay_files; fi
    # BelviNix starts msiexec and sc.exe by name: their stand-ins come first on PATH.
    export PATH="$ROOT/stubs/012_installer:$PATH"
    cd "$ROOT/build" && with_display mono "$name.exe" "$@"
    ;;
esac
