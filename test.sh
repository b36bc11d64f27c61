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
status=0
for dll in */tests/bin/Debug/net48/*.Tests.dll; do
  xvfb-run -a mono "$runner" "$dll" -noshadow -noappdomain -parallel none 2>&1 | tee -a "$log"
  [ "${PIPESTATUS[0]}" -eq 0 ] || status=1
done
awk '/Total: /{gsub(",", ""); for (i = 1; i < NF; i++) {if ($i == "Total:") t += $(i+1); if ($i == "Failed:" || $i == "Errors:") f += $(i+1); if ($i == "Skipped:") s += $(i+1)}}
  END {printf "%d passed, %d failed, %d skipped\n", t - f - s, f, s}' "$log"
rm -f "$log"
exit $status
