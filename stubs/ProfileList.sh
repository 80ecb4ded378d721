#!/bin/sh
# Stands in for Windows' user-profile list (HKLM\SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProfileList),
# which Mono's registry lacks: writes one key per real user of this machine (root and UID 1000-65533 in
# /etc/passwd, with an existing home folder), named by UID, with ProfileImagePath = the home folder, into
# Mono's machine registry (MONO_REGISTRY_PATH, else /etc/mono/registry). Keys of users gone are removed.
list="${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine/software/microsoft/windows nt/currentversion/profilelist"
rm -rf "$list" && mkdir -p "$list" || exit 1
while IFS=: read -r name pw uid gid gecos home shell; do
  if { [ "$uid" -eq 0 ] || { [ "$uid" -ge 1000 ] && [ "$uid" -lt 65534 ]; }; } && [ -d "$home" ]; then
    mkdir -p "$list/s-1-5-21-$uid"
    printf '<values>\n<value name="ProfileImagePath"\ntype="string">%s</value>\n</values>\n' "$home" > "$list/s-1-5-21-$uid/values.xml"
  fi
done < /etc/passwd
