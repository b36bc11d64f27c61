#!/usr/bin/env bash
# Builds every part and test project, then runs each test assembly with xunit's console runner
# under mono inside Xvfb. Exits non-zero when the build or any test fails.
set -u
cd "$(dirname "$0")"
dotnet build all.slnx -nologo -v q || exit 1
# The sound-card stand-in: ALSA's default output is a null device.
export ALSA_CONFIG_PATH="$PWD/stubs/asound.conf"
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
log=$(mktemp)
# One X server for every test assembly: Xvfb picks a free display and writes its number once it is ready.
Xvfb -displayfd 3 -screen 0 1280x1024x24 -nolisten tcp 3>"$log.display" 2>/dev/null &
xvfb=$!
trap 'kill $xvfb; wait $xvfb; rm -f "$log" "$log.display"' EXIT
while [ ! -s "$log.display" ]; do kill -0 $xvfb || exit 1; sleep 0.1; done
export DISPLAY=":$(cat "$log.display")"
status=0
# A test that waits on a dialog no one answers fails its assembly after ten minutes rather than hanging.
for dll in */tests/bin/Debug/net48/*.Tests.dll; do
  timeout 600 mono "$runner" "$dll" -noshadow -noappdomain -parallel none 2>&1 | tee -a "$log"
  [ "${PIPESTATUS[0]}" -eq 0 ] || status=1
done
awk '/Total: /{gsub(",", ""); for (i = 1; i < NF; i++) {if ($i == "Total:") t += $(i+1); if ($i == "Failed:" || $i == "Errors:") f += $(i+1); if ($i == "Skipped:") s += $(i+1)}}
  END {printf "%d passed, %d failed, %d skipped\n", t - f - s, f, s}' "$log"
exit $status
