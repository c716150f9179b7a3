#!/bin/bash
# Stand-ins for the network printers the device manager talks to: two Debian snmpd agents (one
# generated config each) on udp:127.0.0.2:161 and udp:127.0.0.3:161, serving every OID that
# lib/SnmpLib reads (names in lib/SnmpLib/SnmpOid.vb). Read community "public", write community
# "private", both only from 127.0.0.0/8. sysName and sysLocation are not in the config, so snmpd's
# own handling takes SETs and keeps them in the device's persistent folder.
# The SMB and DNS host names are the device's own address, since the program pings them and a
# real name would send a lookup off this machine.
# Usage (as root): devices.sh start|stop|status. State: ${DEVICES_DIR:-/tmp/devicemanager-devices};
# start always begins from fresh state.
DIR=${DEVICES_DIR:-/tmp/devicemanager-devices}
P=.1.3.6.1.4.1.59999.2

# config NAME IP SYSOBJECTID MAC(hex) MODEL SUPPORTFUNCTION IPV6LOCAL
config() {
  cat <<EOF
# Stand-in for network printer $1 of the device manager (written by stubs/devices/devices.sh).
agentaddress udp:$2:161
rocommunity public 127.0.0.0/8
rwcommunity private 127.0.0.0/8
sysDescr $5
sysObjectID $3
override .1.3.6.1.2.1.2.2.1.6.1 octet_str 0x$4
override .1.3.6.1.2.1.25.3.2.1.3.1 octet_str "${5#StandIn }"
override -rw $P.1.0 integer 0
override -rw $P.2.0 octet_str "$2"
override -rw $P.3.0 octet_str "255.0.0.0"
override -rw $P.4.0 octet_str "127.0.0.1"
override $P.5.0 integer 1
override -rw $P.6.0 integer 0
override -rw $P.7.0 octet_str "2001:db8::${2##*.}"
override $P.8.0 octet_str "$7"
override -rw $P.9.0 integer 64
override -rw $P.10.0 octet_str "2001:db8::1"
override $P.11.0 octet_str "$2"
override $P.12.0 octet_str "$2"
override $P.13.0 octet_str "1.0;2.0"
override $P.14.0 integer 1
override $P.15.0 integer 8080
override $P.16.0 integer 8443
override $P.17.0 octet_str "0"
override $P.18.0 integer $6
EOF
}

start() { # NAME IP ...
  local d=$DIR/$1
  rm -rf "$d" && mkdir -p "$d/persist"
  config "$@" > "$d/snmpd.conf"
  SNMP_PERSISTENT_DIR=$d/persist /usr/sbin/snmpd -C -c "$d/snmpd.conf" -p "$d/snmpd.pid" -Lf "$d/snmpd.log" -I -smux
  for _ in $(seq 50); do
    snmpget -v1 -c public -t 0.2 -r 0 "$2" .1.3.6.1.2.1.1.2.0 >/dev/null 2>&1 && return 0
    sleep 0.1
  done
  echo "device $1 ($2) does not answer; see $d/snmpd.log" >&2; return 1
}

stop() {
  for f in "$DIR"/*/snmpd.pid; do
    [ -f "$f" ] || continue
    pid=$(cat "$f"); kill "$pid" 2>/dev/null
    for _ in $(seq 50); do kill -0 "$pid" 2>/dev/null || break; sleep 0.1; done
    rm -f "$f"
  done
  return 0
}

case "$1" in
  start) stop
         start printer1 127.0.0.2 .1.3.6.1.4.1.59999.1.1.1 02112233440A "StandIn MFP 3050ci" 7 fe80::11:22ff:fe33:440a &&
         start printer2 127.0.0.3 .1.3.6.1.4.1.59999.1.1.2 02112233440B "StandIn Printer P2035d" 1 fe80::11:22ff:fe33:440b ;;
  stop) stop ;;
  status) for ip in 127.0.0.2 127.0.0.3; do
            echo "$ip: $(snmpget -v1 -c public -t 1 -r 0 -Oqv $ip .1.3.6.1.2.1.1.1.0 2>&1)"; done ;;
  *) echo "usage: $0 start|stop|status" >&2; exit 2 ;;
esac
