#!/usr/bin/env bash
# The project's commands: ./project.sh install | test | start [program switches...]
set -euo pipefail
top=$(cd "$(dirname "$0")" && pwd)
runner="$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export MONO_IOMAP=all

# Uses DISPLAY from the environment, else starts an Xvfb of its own.
need_display() {
  if [ -z "${DISPLAY:-}" ]; then
    local ready
    ready=$(mktemp)
    # -displayfd: a free display, whose number it writes once it takes connections. -noreset: a program
    # that connects while the server resets, after its last client has left, finds no display.
    Xvfb -displayfd 3 -noreset -screen 0 1280x1024x24 3>"$ready" >/dev/null 2>&1 &
    xvfb_pid=$!
    trap 'kill $xvfb_pid 2>/dev/null || true' EXIT
    for _ in $(seq 100); do [ -s "$ready" ] && break; sleep 0.1; done
    export DISPLAY=":$(cat "$ready")"
    rm -f "$ready"
  fi
}

case "${1:-}" in
  install)
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends \
      mono-runtime mono-devel libmono-system-windows-forms4.0-cil libmono-system-xml-linq4.0-cil \
      libmono-i18n4.0-all xvfb gcc libc6-dev python3
    [ -f /usr/lib/mono/gac/Microsoft.VisualBasic/10.0.0.0__b03f5f7f11d50a3a/Microsoft.VisualBasic.dll ] ||
      echo "warning: Mono's Microsoft.VisualBasic.dll is not in /usr/lib/mono/gac" >&2
    dotnet restore "$top/tests/C700Utility.Tests.vbproj"
    ;;
  test)
    dotnet build "$top/tests/C700Utility.Tests.vbproj" -nologo -v q
    need_display
    out=$(mktemp)
    set +e
    # To a file, not a pipe: a stand-in left running by a failed test must not hold the output open.
    # A test that hangs is named after two minutes (tests/xunit.runner.json) and ends the run after 15,
    # when SIGQUIT has Mono print each thread's stack.
    timeout -s QUIT -k 30 900 mono "$runner" "$top/tests/bin/Debug/net48/C700Utility.Tests.dll" -noshadow -diagnostics > "$out" 2>&1
    rc=$?
    [ "$rc" -ne 124 ] && [ "$rc" -ne 137 ] || echo "the tests did not end within 15 minutes" >> "$out"
    cat "$out"
    set -e
    sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$out" |
      { read -r t e f s && echo "$((t - f - s)) passed, $((f + e)) failed, $s skipped"; }
    rm -f "$out"
    exit "$rc"
    ;;
  start)
    shift
    for p in src/C700Utility.vbproj stubs/MeterStandIn/MeterStandIn.vbproj stubs/Installer/Installer.vbproj; do
      dotnet build "$top/$p" -nologo -v q
    done
    need_display
    app="$top/src/bin/Debug/net48"
    work=$(mktemp -d)
    cp "$top/stubs/MeterStandIn/state.txt" "$work/meter.txt"
    mono "$top/stubs/MeterStandIn/bin/Debug/net48/MeterStandIn.exe" "$work/meter.txt" > "$work/meter.log" &
    meter_pid=$!
    # The served copy of the site gets the built installer stand-in as each listed setup (.exe), and its size.
    cp -r "$top/stubs/UpdateServer/site" "$work/site"
    setup="$top/stubs/Installer/bin/Debug/net48/Installer.exe"
    list="$work/site/SoftwareUpdate/CL-70F/UpdateInformation.txt"
    grep '\.exe,' "$list" | while IFS=, read -r _ lang _ version _ folder file _; do
      mkdir -p "$work/site/SoftwareUpdate/CL-70F/$folder/$version/$lang"
      cp "$setup" "$work/site/SoftwareUpdate/CL-70F/$folder/$version/$lang/$file"
    done
    sed -i "s/\.exe,[0-9]*/.exe,$(stat -c %s "$setup")/" "$list"
    python3 -m http.server --bind 127.0.0.1 "${UPDATE_PORT:-8765}" --directory "$work/site" > "$work/server.log" 2>&1 &
    server_pid=$!
    trap 'kill $meter_pid $server_pid ${xvfb_pid:-} 2>/dev/null || true' EXIT
    mono "$setup" "/Path=$app"
    echo "meter stand-in: pid $meter_pid, state $work/meter.txt; update server: http://127.0.0.1:${UPDATE_PORT:-8765}"
    cd "$app"
    # Through a pipe, which stays open while a setup that the program started, or the program that the
    # utility's setup starts again, still runs: the stand-ins stay until then.
    mono C700Utility.exe "/UpInfo=http://127.0.0.1:${UPDATE_PORT:-8765}" "$@" 2>&1 | cat
    ;;
  *)
    echo "usage: $0 install | test | start [switches]" >&2; exit 2 ;;
esac
