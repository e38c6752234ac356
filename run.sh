#!/usr/bin/env bash
# One entry for the whole program: ./run.sh test | start
#   test  installs what the build and tests need (Debian packages, NuGet restore), builds every
#         project, runs every test assembly under Mono and ends with "N passed, N failed".
#   start builds and starts the program (under Xvfb when no display is set).
set -u
cd "$(dirname "$0")"
ROOT=$(pwd)
export MONO_IOMAP=all

install_packages() {
  local need=()
  command -v mono >/dev/null || need+=(mono-devel)
  [ -e /usr/lib/mono/gac/System.Windows.Forms ] || need+=(libmono-system-windows-forms4.0-cil)
  command -v xvfb-run >/dev/null || need+=(xvfb xauth)
  command -v xdotool >/dev/null || need+=(xdotool)
  command -v setxkbmap >/dev/null || need+=(x11-xkb-utils)
  command -v socat >/dev/null || need+=(socat)
  command -v python3 >/dev/null || need+=(python3)
  command -v dotnet >/dev/null || { echo "the .NET SDK (dotnet) is needed"; exit 1; }
  if [ ${#need[@]} -gt 0 ]; then
    apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null || exit 1
  fi
}

# Mono 6.8 cannot open a pseudo-terminal as a serial port on Linux 5.13 and later (its set_signal
# takes the kernel's ENOTTY for TIOCMGET as an error; later Mono treats it as success), and the
# serial register's stand-in (stubs/SeriKasa) is one. MONO_CONFIG is the system's Mono config with
# one entry more: that call answers isatty(), true for every terminal.
mono_config() {
  mkdir -p "$ROOT/.data"
  sed 's#^\(\s*<dllmap dll="MonoPosixHelper" target=.*\)$#\t<dllmap dll="MonoPosixHelper"><dllentry dll="libc.so.6" name="set_signal" target="isatty"/></dllmap>\n\1#' \
    /etc/mono/config >"$ROOT/.data/mono.config" || exit 1
  export MONO_CONFIG="$ROOT/.data/mono.config"
}

build() {
  dotnet build "$ROOT/TelneVik.sln" -nologo -v q -clp:ErrorsOnly || exit 1
}

run_tests() {
  local runner dlls=() out passed=0 failed=0
  runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
  for d in "$ROOT"/tests/*.Tests; do
    local n; n=$(basename "$d")
    [ -f "$d/bin/Debug/net48/$n.dll" ] && dlls+=("$d/bin/Debug/net48/$n.dll")
  done
  out=$(mktemp)
  # -noreset: a client that leaves (libgdiplus, xdotool, setxkbmap) would make Xvfb reset, and on
  # a busy machine the next connection can come while it resets and find no display. The X
  # server has the shop's Turkish keyboard layout, where SendKeys finds Ü, Ö and Ç.
  xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" sh -c 'setxkbmap tr; exec "$@"' sh mono "$runner" "${dlls[@]}" -parallel none -noappdomain 2>&1 | tee "$out"
  local status=${PIPESTATUS[0]}
  while read -r t e f s; do
    passed=$((passed + t - e - f - s)); failed=$((failed + e + f))
  done < <(grep -v "GRAND TOTAL" "$out" | sed -n 's/.*Total: *\([0-9]*\), Errors: *\([0-9]*\), Failed: *\([0-9]*\), Skipped: *\([0-9]*\).*/\1 \2 \3 \4/p')
  # A runner that died before its summary counts as one failure.
  [ "$status" -ne 0 ] && [ "$failed" -eq 0 ] && failed=1
  echo "$passed passed, $failed failed"
  [ "$failed" -eq 0 ]
}

start_program() {
  # Windows' regional settings that Ana checks (ulusal_ayarlar), in Mono's registry.
  local r="$HOME/.mono/registry/CurrentUser/control panel/international"
  mkdir -p "$r"
  { echo '<values>'
    for kv in sDecimal=. sThousand=, sMonDecimalSep=. sMonThousandSep=, sShortDate=dd.MM.yyyy sDate=. sTime=:; do
      echo "<value name=\"${kv%%=*}\" type=\"string\">${kv#*=}</value>"
    done
    echo '</values>'; } >"$r/values.xml"
  # The settings files live in the working folder (the build output, ignored by git); Tanim's
  # save restarts the program as telnevik.exe.
  cd "$ROOT/002_TelneVik/src/bin/Debug/net48" || exit 1
  ln -sf TelneVik.exe telnevik.exe
  # hy-AM: '.' decimal, ',' grouping, dd.MM.yyyy dates, ':' time, as the program requires. The C
  # library must have the locale too, or Mono's default encoding falls back to ASCII ('?' for ı, ş).
  if ! locale -a 2>/dev/null | grep -qx 'hy_AM.utf8'; then
    [ -d /usr/share/i18n/locales ] || { apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq locales >/dev/null; }
    localedef -i hy_AM -f UTF-8 hy_AM.UTF-8 || exit 1
  fi
  export LANG=hy_AM.UTF-8; unset LC_ALL
  [ -n "${DISPLAY:-}" ] && exec mono TelneVik.exe
  # A bare X server has no window manager; without one Mono's SendKeys (on-screen keypads) types nothing.
  command -v openbox >/dev/null || { apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends openbox >/dev/null; }
  # A shop in Turkey types on a Turkish keyboard: the X server gets that layout, where Mono's
  # SendKeys (the note keyboard) finds Ü, Ö and Ç (-noreset keeps it after setxkbmap leaves).
  exec xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" sh -c 'setxkbmap tr; openbox >/dev/null 2>&1 & exec mono TelneVik.exe'
}

case "${1:-}" in
  test) install_packages; bash stubs/SqlServer/mariadb.sh || exit 1; build; mono_config; run_tests ;;
  start) install_packages; bash stubs/SqlServer/mariadb.sh || exit 1; build; mono_config; start_program ;;
  *) echo "usage: $0 test|start"; exit 2 ;;
esac
