# Sourced by test.sh and start.sh: installs what GatewayRx needs from Debian's packages where it is
# missing, and moves to the top of the checkout.
set -euo pipefail
cd "$(dirname "${BASH_SOURCE[0]}")/.."
missing=()
for package in mono-devel libmono-system-windows-forms4.0-cil libmono-system-xml-linq4.0-cil xvfb xauth socat; do
  dpkg -s "$package" >/dev/null 2>&1 || missing+=("$package")
done
if [ ${#missing[@]} -gt 0 ]; then
  sudo=$([ "$(id -u)" = 0 ] || echo sudo)
  $sudo apt-get update
  DEBIAN_FRONTEND=noninteractive $sudo apt-get install -y --no-install-recommends "${missing[@]}"
fi

# MsgDecode loads the Test Tool's file by its Windows path; with MONO_IOMAP=all, Mono looks for it
# below the working folder, so the stand-in is linked there.
lay_out_test_tool_xml() {
  mkdir -p "$1/C:/Program Files/Freescale/Test Tool 12/Xml"
  ln -sf "$PWD/stubs/ZigBeePro.xml" "$1/C:/Program Files/Freescale/Test Tool 12/Xml/ZigBeePro.xml"
}
