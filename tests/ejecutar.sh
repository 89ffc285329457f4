#!/usr/bin/env bash
# Builds the solution and runs the tests under Mono (xunit console runner) inside xvfb-run.
set -euo pipefail
cd "$(dirname "$0")/.."
export LANG=es_MX.UTF-8 MONO_IOMAP=all
dotnet build Programa.sln -nologo -v:q
# MariaDB, the database stand-in (AVI_MARIADB), with the tests' own store, made anew at each run: a
# store a user works in (AVI_BASEDEDATOS, AVI7PRUEBAS by default) keeps its rows.
export AVI_BASEDEDATOS=AVI7PRUEBASAUTO
bash BaseDeDatos/iniciar.sh --nueva
paquetes=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
# The runner runs from the tests' output folder, as the program runs from its own: the report
# screens open their report files from Application.StartupPath, the running executable's folder.
cp -n "$paquetes"/xunit.runner.console/2.9.3/tools/net472/xunit.* tests/Pruebas/bin/Debug/
runner="$PWD/tests/Pruebas/bin/Debug/xunit.console.exe"
# A form a test leaves to the garbage collector is disposed on Mono's finalizer thread, where
# libgdiplus may throw on its freed font, also after the summary: the legacy policy keeps an
# exception on such a thread from ending the runner (a failed test still fails the run).
grep -q legacyUnhandledExceptionPolicy "$runner.config" ||
    sed -i 's|<runtime>|<runtime>\n    <legacyUnhandledExceptionPolicy enabled="1" />|' "$runner.config"
# Mono's libgdiplus now and then aborts on a font freed by the finalizer thread ("double free",
# Native Crash Reporting): its crash reporter, which may hang, is off (no-gdb-backtrace), so such an
# abort ends the runner at once. A run is bounded in time (its whole process group is ended: xvfb-run,
# mono and tee), and a run that Mono itself brought down (not a failed test) is made once more. Once
# the runner has printed its summary, that summary is the result: a runner still alive 30 s later
# (hanging on the finalizer's abort) is ended with its process group. The tests run in the runner's
# own domain: unloading a separate one runs those finalizers before the summary and may abort it.
# The program keeps its saved settings (GetSetting, SaveSetting) in Mono's registry under HOME: each
# run of the tests starts from none, in a home of its own, as on a machine where it never ran; it runs
# from that home, where the program keeps its local copy AVI7Lite.db, made anew from the new store.
for intento in 1 2; do
    registro=$(mktemp)
    casa=$(mktemp -d)
    set +e
    HOME="$casa" MONO_DEBUG=no-gdb-backtrace setsid bash -c 'cd "$HOME" && xvfb-run -a mono "$0" "${0%/*}/Pruebas.dll" -parallel none -noshadow -noappdomain "${@:2}" 2>&1 | tee "$1"; exit "${PIPESTATUS[0]}"' \
        "$runner" "$registro" "$@" &
    grupo=$!
    espera=0
    inicio=$SECONDS
    while kill -0 "$grupo" 2>/dev/null; do
        [ $((SECONDS - inicio)) -gt 1200 ] && kill -- -"$grupo" 2>/dev/null
        if grep -q "=== TEST EXECUTION SUMMARY ===" "$registro"; then
            espera=$((espera + 1))
            [ "$espera" -gt 15 ] && kill -- -"$grupo" 2>/dev/null
        fi
        sleep 2
    done
    wait "$grupo"
    rc=$?
    set -e
    if grep -q "=== TEST EXECUTION SUMMARY ===" "$registro"; then
        grep -Eq "Total: [0-9]+, Errors: 0, Failed: 0," "$registro" && rc=0 || rc=1
    elif [ "$rc" -ne 0 ] && [ "$intento" -eq 1 ] && grep -q "Native Crash Reporting" "$registro"; then
        echo "tests/ejecutar.sh: Mono aborted in native code (not a test failure); running the tests once more" >&2
        rm -f "$registro"; continue
    fi
    rm -rf "$registro" "$casa"
    exit "$rc"
done
