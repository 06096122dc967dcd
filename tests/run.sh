#!/usr/bin/env bash
# Builds every part and runs the tests under Xvfb. Windows sign-in (Integrated Security) from
# Mono's SqlClient needs an NTLM user file (Debian's gss-ntlmssp).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build Accounting.slnx
export NTLM_USER_FILE="${NTLM_USER_FILE:-/tmp/ntlm_user}"
# Paths the program builds with backslashes stay as they are under Mono.
export MONO_IOMAP=all
[ -f "$NTLM_USER_FILE" ] || printf 'WORKGROUP:user:password\n' > "$NTLM_USER_FILE"
# A window manager gives the forms the activation their Activated handlers wait for.
xvfb-run -a -s "-screen 0 1280x1024x24" bash -c 'openbox >/dev/null 2>&1 & exec dotnet test tests/Accounting.Tests --no-build --blame-hang-timeout 10m'
