# Sourced by the stand-ins of Windows' network commands beside it: facts about this machine's adapters.
# The dotted mask of a prefix length, as 255.255.255.0 for 24.
mask() { local p=$1 m= i; for i in 1 2 3 4; do m+=$(( p >= 8 ? 255 : 256 - (1 << (8 - (p > 0 ? p : 0))) )).; p=$((p - 8)); done; echo "${m%.}"; }
# An adapter's description: its driver, or its name where it has none.
description() { local d; d=$(basename "$(readlink "/sys/class/net/$1/device/driver")" 2>/dev/null); echo "${d:-$1}"; }
# The MAC of an "ip -o link" line, as Windows writes it: 02-FC-00-00-00-01.
physical() { sed -n 's/.*link\/ether \([^ ]*\).*/\1/p' <<< "$1" | tr 'a-f:' 'A-F-'; }
