#!/bin/bash
# Starts the stand-ins for the product's server (stubs/server.py, HTTP 80 + HTTPS 443) and for SMTP
# (stubs/smtp.py, port 25) on this machine. As root: sudo bash stubs/start.sh [more host names]
# 1) /etc/hosts points the server names (the fixed ones, install/admin.config's AWCServer, any given)
#    and the mail hosts at this machine; 2) a certificate for all of them is made, signed by a local
#    CA that Mono trusts (update-ca-certificates -> cert-sync); 3) both servers start, unless running.
# Safe to run again. Logs: stubs/server/run/*.log. Data: stubs/server/data/, mail: stubs/smtp/mail/.
set -euo pipefail
export PATH="$PATH:/usr/sbin:/sbin"
cd "$(dirname "$0")"
names="cloud.example cloud.backup.example cloud.remoteadmin.example cloud.backupservice.example"
awc=$(sed -n 's/^AWCServer=\([^:]*\).*/\1/p' ../install/admin.config 2>/dev/null | tr -d '\r ' || true)
[[ $awc =~ ^[A-Za-z][A-Za-z0-9.-]*$ && $awc != localhost && " $names " != *" $awc "* ]] && names="$names $awc"
names="$names${*:+ $*}"
mailhosts="mail.contoso.example"

# 1) host names
sed -i '/# dalnenex-stubs$/d' /etc/hosts
echo "127.0.0.1 $names $mailhosts # dalnenex-stubs" >> /etc/hosts

# 2) certificate, remade when the names change
tls=server/tls
mkdir -p "$tls" server/run
if [ ! -f "$tls/ca.crt" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=DalneNex stand-in CA" \
        -keyout "$tls/ca.key" -out "$tls/ca.crt" 2>/dev/null
fi
if [ "$(cat "$tls/names" 2>/dev/null)" != "$names" ] || [ ! -f "$tls/server.crt" ]; then
    san=$(for n in $names; do printf 'DNS:%s,' "$n"; done)
    openssl req -newkey rsa:2048 -nodes -subj "/CN=${names%% *}" -keyout "$tls/server.key" -out "$tls/server.csr" 2>/dev/null
    openssl x509 -req -in "$tls/server.csr" -CA "$tls/ca.crt" -CAkey "$tls/ca.key" -CAcreateserial -days 825 \
        -extfile <(printf 'subjectAltName=%s\nbasicConstraints=CA:FALSE\nextendedKeyUsage=serverAuth\n' "${san%,}") \
        -out "$tls/server.crt" 2>/dev/null
    echo "$names" > "$tls/names"
    restart=1
fi
if ! cmp -s "$tls/ca.crt" /usr/local/share/ca-certificates/dalnenex-stub-ca.crt; then
    cp "$tls/ca.crt" /usr/local/share/ca-certificates/dalnenex-stub-ca.crt
    update-ca-certificates >/dev/null 2>&1
    rm -f "/usr/share/.mono/new-certs/Trust/$(openssl x509 -subject_hash -noout -in "$tls/ca.crt").0"  # another checkout's CA of the same name
    cert-sync /etc/ssl/certs/ca-certificates.crt >/dev/null 2>&1 || true
fi

# 3) servers (pid files in server/run; the web server is restarted for a new certificate)
start() {  # name, script, ports to wait for; a server answering on its port is kept
    local pid=server/run/$1.pid name=$1 script=$2
    shift 2
    if [ "$name" = web ] && [ -n "${restart:-}" ] && [ -f "$pid" ] && kill "$(cat "$pid")" 2>/dev/null; then
        sleep 1
    elif (echo > "/dev/tcp/localhost/$1") 2>/dev/null; then
        return 0
    fi
    setsid python3 "$script" > "server/run/$name.log" 2>&1 < /dev/null &
    echo $! > "$pid"
    for port in "$@"; do
        for _ in $(seq 50); do (echo > /dev/tcp/localhost/$port) 2>/dev/null && break; sleep 0.1; done
    done
}
start web server.py 80 443
start smtp smtp.py 25
echo "stand-ins up: $names $mailhosts -> this machine (data: $PWD/server/data, mail: $PWD/smtp/mail)"
