#!/usr/bin/env bash
# Builds the program and starts it through Program.Main under Mono, in run/Waduh, the working folder
# that stands for C:\Waduh, with the update server's stand-in on 127.0.0.1 (see README).
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
dotnet build "$root/src/Ehehe.vbproj" -nologo -v q -o "$root/run/bin"
dotnet build "$root/stubs/updater/updater.vbproj" -nologo -v q -o "$root/run/updater"
bash "$root/stubs/waduh.sh" "$root/run/Waduh" "$root/run/updater/updater.exe"
# Windows keeps MachineGuid under HKLM\SOFTWARE\Microsoft\Cryptography; Mono's registry store gets it once.
reg=/etc/mono/registry/LocalMachine/software/microsoft/cryptography
if ! grep -qs MachineGuid "$reg/values.xml"; then
  mkdir -p "$reg"
  printf '<values>\n<value name="MachineGuid"\ntype="string">%s</value>\n</values>\n' "$(cat /etc/machine-id)" > "$reg/values.xml"
fi
port=${UPDATE_PORT:-8765}
python3 -m http.server "$port" --bind 127.0.0.1 --directory "$root/stubs/update-server" >/dev/null 2>&1 &
server=$!
trap 'kill $server 2>/dev/null' EXIT
export EHEHE_UPDATE_SERVER=http://127.0.0.1:$port/
cd "$root/run/Waduh"
if [ -n "${DISPLAY:-}" ]; then mono "$root/run/bin/Ehehe.exe"; else xvfb-run -a mono "$root/run/bin/Ehehe.exe"; fi
