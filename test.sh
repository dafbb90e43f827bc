#!/usr/bin/env bash
# Builds every part (all.sln) and runs every test project under Xvfb and mono.
# Ends with one line "N passed, N failed"; exits non-zero on a failed build or test.
set -u
cd "$(dirname "$0")"
dotnet build all.sln -m -clp:ErrorsOnly -v q -nologo || { echo "0 passed, 1 failed"; exit 1; }
pkgs=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$pkgs/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
export MONO_IOMAP=all
# the programs' own locale: fixed-length strings of result files are Shift_JIS (code page 932)
export LANG=ja_JP.UTF-8
# preview and print need a printer: CUPS with its PDF printer
if ! lpstat -p >/dev/null 2>&1; then (/usr/sbin/cupsd >/dev/null 2>&1 || true); sleep 1; fi
lpstat -v PDF >/dev/null 2>&1 || { lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd && lpadmin -d PDF; }
out=$(mktemp -d)
run_one() {   # one test assembly: tests/NNN/bin/Debug/Tests.dll
  local name; name=$(basename "$(dirname "$(dirname "$(dirname "$1")")")")
  # the tests' registry (~/.mono/registry: the start key that a passed check has opened) stays
  # out of the user's: each test assembly has a home of its own
  export HOME; HOME=$(mktemp -d)
  # and a temp folder of its own: the programs name their work files by job and second
  export TMPDIR; TMPDIR=$(mktemp -d)
  # a display of its own for each assembly (numbered after it, so no two runs share one)
  local disp=$((100 + 10#$name)) xml="$2/$name.xml" rc=1 pid
  # Xvfb signals USR1 to its parent when it accepts clients, if it starts with USR1 ignored
  local ready=0
  trap 'ready=1' USR1
  (trap '' USR1; exec Xvfb ":$disp" -screen 0 1280x1024x24 -nolisten tcp -noreset >/dev/null 2>&1) &
  local xvfb=$!
  for _ in $(seq 600); do [ "$ready" = 1 ] && break; sleep 0.1; done
  trap '' USR1
  local try hung waited
  for try in 1 2 3; do
    DISPLAY=":$disp" timeout 1500 mono "$runner" "$1" -noshadow -nologo \
      -xml "$xml" > "$2/$name.log" 2>&1 &
    pid=$!
    hung=0 waited=0
    # Mono may crash in libgdiplus's clean-up after the run and then hang: the result file counts
    while kill -0 "$pid" 2>/dev/null; do
      if grep -q "</assemblies>" "$xml" 2>/dev/null; then
        for _ in $(seq 20); do kill -0 "$pid" 2>/dev/null || break; sleep 1; done
        pkill -9 -P "$pid" 2>/dev/null; kill -9 "$pid" 2>/dev/null; break
      fi
      # it may also hang unloading the tests' domain once they have finished, before the result
      # file is written, or crash in native code (libgdiplus freeing a font on the finalizer thread,
      # seen on 027) and hang in its crash report: such a run is ended and the assembly run once more
      grep -q "Finished:" "$2/$name.log" 2>/dev/null && waited=$((waited + 1))
      if [ "$waited" -gt 120 ] || grep -q "Native Crash Reporting" "$2/$name.log" 2>/dev/null; then
        pkill -9 -P "$pid" 2>/dev/null; kill -9 "$pid" 2>/dev/null; hung=1; break
      fi
      sleep 1
    done
    wait "$pid" 2>/dev/null
    [ "$hung" = 1 ] || break
  done
  if grep -q "</assemblies>" "$xml" 2>/dev/null && ! grep -Eq '(failed|errors)="[1-9]' "$xml"; then rc=0; fi
  kill "$xvfb"; wait "$xvfb" 2>/dev/null
  echo "$rc" > "$2/$name.rc"
}
export -f run_one; export runner
ls tests/*/bin/Debug/Tests.dll | xargs -P "${TEST_JOBS:-4}" -I{} bash -c 'run_one {} '"$out"
passed=0; failed=0; rc=0
for log in "$out"/*.log; do
  name=$(basename "$log" .log)
  cat "$log"
  p=$(grep -o 'passed="[0-9]*"' "$out/$name.xml" 2>/dev/null | head -1 | tr -dc 0-9)
  f=$(grep -o 'failed="[0-9]*"' "$out/$name.xml" 2>/dev/null | head -1 | tr -dc 0-9)
  e=$(grep -o 'errors="[0-9]*"' "$out/$name.xml" 2>/dev/null | head -1 | tr -dc 0-9)
  passed=$((passed + ${p:-0})); failed=$((failed + ${f:-0} + ${e:-0}))
  [ "$(cat "$out/$name.rc")" = 0 ] && [ -n "$p" ] || { rc=1; [ -n "$p" ] || failed=$((failed + 1)); }
done
echo "$passed passed, $failed failed"
exit $rc
