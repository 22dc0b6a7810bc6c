#!/usr/bin/env bash
# Stand-in step for the Acrobat Reader installation: registers the PDF viewer stand-in
# (stubs/AcroPDF, the AxAcroPDF control built into Valrifen-demo.exe) where Valrifen looks for
# Acrobat Reader, HKLM\Software\Adobe\Acrobat Reader\<numeric version>\InstallPath (default
# value), read by frmlabsimmain.vb and frmlabsimulator.ImageOptionsAndHotspot.vb. It writes Mono's registry files
# directly: Mono keeps HKLM in /etc/mono/registry/LocalMachine, one folder per key (names in
# lower case) with the key's values in values.xml. Run as root (it writes under /etc).
set -euo pipefail
root="$(cd "$(dirname "$0")/.." && pwd)"
key="/etc/mono/registry/LocalMachine/software/adobe/acrobat reader/11.0/installpath"
mkdir -p "$key"
cat > "$key/values.xml" <<XML
<values>
<value name=""
type="string">$root/bin</value>
</values>
XML
echo "registered the Acrobat Reader stand-in: HKLM\\Software\\Adobe\\Acrobat Reader\\11.0\\InstallPath = $root/bin"
