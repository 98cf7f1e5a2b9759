#!/usr/bin/env bash
# The project's commands: ./project.sh install | test | start [program switches...]
set -euo pipefail
top=$(cd "$(dirname "$0")" && pwd)
runner="$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export MONO_IOMAP=all

# Uses DISPLAY from the environment, else starts an Xvfb of its own.
need_display() {
  if [ -z "${DISPLAY:-}" ]; then
    local n=$((90 + RANDOM % 9))
    Xvfb ":$n" -screen 0 1280x1024x24 >/dev/null 2>&1 &
    xvfb_pid=$!
    trap 'kill $xvfb_pid 2>/dev/null || true' EXIT
    export DISPLAY=":$n"
    sleep 1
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
    mono "$runner" "$top/tests/bin/Debug/net48/C700Utility.Tests.dll" -noshadow 2>&1 | tee "$out"
    rc=${PIPESTATUS[0]}
    set -e
    sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$out" |
      { read -r t e f s && echo "$((t - f - s)) passed, $((f + e)) failed, $s skipped"; }
    rm -f "$out"
    exit "$rc"
    ;;
  start)
    shift
    dotnet build "$top/src/C700Utility.vbproj" -nologo -v q
    need_display
    cd "$top/src/bin/Debug/net48"
    mono C700Utility.exe "$@"
    ;;
  *)
    echo "usage: $0 install | test | start [switches]" >&2; exit 2 ;;
esac
