#!/usr/bin/env bash
# Builds every part and runs the tests under Xvfb, one test class at a time: each class gets a
# program of its own, started on its own SQL Server stand-in and a fresh database. Windows
# sign-in (Integrated Security) from Mono's SqlClient needs an NTLM user file (Debian's gss-ntlmssp).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build Accounting.slnx
export NTLM_USER_FILE="${NTLM_USER_FILE:-/tmp/ntlm_user}"
# Paths the program builds with backslashes stay as they are under Mono.
export MONO_IOMAP=all
[ -f "$NTLM_USER_FILE" ] || printf 'WORKGROUP:user:password\n' > "$NTLM_USER_FILE"
# The caller-ID job opens a socat pseudo-terminal as its serial port: Mono needs stubs/SerialPty for that.
gcc -shared -fPIC -O2 -o /tmp/ptyserial.so stubs/SerialPty/ptyserial.c -ldl
# Runs a test command under Xvfb. Mono's test host now and then dies in native code ("double free
# or corruption") with no test failed, on unchanged code too: such a run is run once more.
run() {
    local log rc try
    log=$(mktemp)
    for try in 1 2; do
        rc=0
        xvfb-run -a -s "-screen 0 1280x1024x24" bash -c "openbox >/dev/null 2>&1 & exec $1" 2>&1 | tee "$log" || rc=$?
        [ $rc -ne 0 ] && [ $try = 1 ] && grep -q 'Test host process crashed' "$log" && ! grep -q '^  Failed ' "$log" || break
        echo "== again: the test host crashed"
    done
    return $rc
}
status=0
for c in $(grep -ho "^Public Class [A-Za-z]*Tests" tests/Accounting.Tests/*.vb | awk '{print $3}' | sort); do
    echo "== $c"
    # A window manager gives the forms the activation their Activated handlers wait for.
    pre=""; [ "$c" = AdminTests ] && pre=/tmp/ptyserial.so
    # Each run keeps the program's registry settings (the invoice's print tick box, ...) to itself.
    export MONO_REGISTRY_PATH="$(mktemp -d)"
    LD_PRELOAD="$pre" run "dotnet test tests/Accounting.Tests --no-build --blame-hang-timeout 10m --filter FullyQualifiedName~Accounting.Tests.$c." || status=1
done
echo "== SettingsTests"
run "dotnet test tests/Settings.Tests --no-build --blame-hang-timeout 10m" || status=1
exit $status
