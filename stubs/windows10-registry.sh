#!/bin/bash
# Stand-in for the Windows version values that Windows keeps in its registry: writes Windows 10's
# into Mono's machine registry (HKLM\SOFTWARE\Microsoft\Windows NT\CurrentVersion), which sits
# under $MONO_REGISTRY_PATH, or /etc/mono/registry when that is unset.
set -e
key="${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine/software/microsoft/windows nt/currentversion"
mkdir -p "$key"
cat > "$key/values.xml" <<'XML'
<values>
<value name="CurrentMajorVersionNumber"
type="int">10</value>
<value name="CurrentBuildNumber"
type="string">19045</value>
</values>
XML
