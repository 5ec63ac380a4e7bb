#!/usr/bin/env bash
# Stand-in for a MicroStation V8 install (see MicroStationDGN.vb): it provides only what NavImport
# reads of one. Under Mono, HKLM is a folder tree with a values.xml per key; Mono opens key folders
# by their lower-case names. Run as root (it writes under /usr/share and the registry folder).
set -e
reg="${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine"
key="$reg/software/wow6432node/bentley/microstation/{navimport-standin}"
# CommonApplicationData is /usr/share under Mono; the seed sits where the program asks for it,
# with the same letter case.
ws=/usr/share/Bentley/WorkSpace
mkdir -p "$key" "$ws/System/Seed"
cat > "$key/values.xml" <<XML
<values>
<value name="WorkspacePath" type="string">$ws/</value>
</values>
XML
# Placeholder seed drawing that "Open DGN File" copies to the target .dgn.
[ -f "$ws/System/Seed/seed3d.dgn" ] || : > "$ws/System/Seed/seed3d.dgn"
