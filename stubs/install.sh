#!/bin/sh
# Stand-in for the product's installer: records the product's folders in the registry
# (HKEY_LOCAL_MACHINE\SOFTWARE\CylaTia\CylaTia, kept by Mono in files under MONO_REGISTRY_PATH,
# default /etc/mono/registry) and puts the stand-in binaries into the application directory.
# Usage: stubs/install.sh APPLICATION_DIR [LOGGING_DIR] [CONFIGURATION_DIR] [NAME=VALUE ...]
# NAME=VALUE pairs add further string values of the same key.
set -e
here=$(cd "$(dirname "$0")" && pwd)
[ -n "$1" ] || { echo "usage: $0 APPLICATION_DIR [LOGGING_DIR] [CONFIGURATION_DIR] [NAME=VALUE ...]" >&2; exit 2; }
app=$(realpath -m "$1"); log=${2:+$(realpath -m "$2")}; conf=${3:+$(realpath -m "$3")}
shift; [ $# -gt 0 ] && shift; [ $# -gt 0 ] && shift
mkdir -p "$app"
[ -f "$here/MEAINFY/MEAINFY.DLL" ] && cp "$here/MEAINFY/MEAINFY.DLL" "$app/"
[ -f "$here/openssl.exe" ] && cp "$here/openssl.exe" "$app/"
key=${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine/software/cylatia/cylatia
mkdir -p "$key"
xml() { printf '%s' "$1" | sed 's/&/\&amp;/g; s/</\&lt;/g; s/>/\&gt;/g'; }
value() { printf '<value name="%s"\ntype="string">%s</value>\n' "$(xml "$1")" "$(xml "$2")"; }
{
  echo "<values>"
  value "Application Directory" "$app"
  [ -n "$log" ] && value "Logging Directory" "$log"
  [ -n "$conf" ] && value "Configuration Directory" "$conf"
  for pair in "$@"; do value "${pair%%=*}" "${pair#*=}"; done
  echo "</values>"
} > "$key/values.xml"
