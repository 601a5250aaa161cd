#!/usr/bin/env bash
# STAND-IN, NOT THE REAL LICENCE SERVER: sets up and starts the licence-server stand-in
# (stubs/licence/server.py), which ALWAYS REFUSES the licence. It never answers "Okkk": the start
# check in Form1_Load still ends the program, and Lisans Bilgisi reports no remaining licence.
# Nothing here makes a key or passes the check.
#
# It points the program's host names at this machine with settings of the machine, not of the
# code:
#   - /etc/hosts: 127.0.0.1 www.lisans-sunucu.example and 127.0.0.1 www.google.com (the latter is
#     what HaveInternetConnection pings);
#   - a self-signed certificate for www.lisans-sunucu.example in /etc/dradaria-licence/ (made
#     once, outside the repo), trusted by the system CA store and by Mono (cert-sync);
#   - server.py in the background on 127.0.0.1:443 (log: /tmp/dradaria-licence-stand-in.log).
#
# Idempotent. Run as root from the repo root: bash stubs/licence/install.sh
# Works without a terminal (CI=true, no stdin).

set -euo pipefail

LICENCE_HOST="www.lisans-sunucu.example"
PING_HOST="www.google.com"
CERT_DIR="/etc/dradaria-licence"
CERT="$CERT_DIR/licence.crt"
KEY="$CERT_DIR/licence.key"
SYS_CA="/usr/local/share/ca-certificates/dradaria-licence-stand-in.crt"
LOG="/tmp/dradaria-licence-stand-in.log"
PIDFILE="/tmp/dradaria-licence-stand-in.pid"
HOSTS_MARK="# dradaRia licence stand-in (stubs/licence/install.sh)"
HERE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
SERVER="$HERE/server.py"

log() { echo "licence stand-in: $*"; }
die() { echo "licence stand-in: ERROR: $*" >&2; exit 1; }

[ "$(id -u)" -eq 0 ] || die "run as root (it edits /etc/hosts and the CA stores, and listens on 443)"
[ -f "$SERVER" ] || die "missing $SERVER"

# --- packages -----------------------------------------------------------------------------------
# openssl makes the certificate, ca-certificates has update-ca-certificates, ca-certificates-mono
# has cert-sync (mono-devel already depends on it), python3 runs server.py. iputils-ping: Mono's
# Ping sends ICMP itself only when run as root; run as any other user it calls the ping binary.
need=()
for pkg in openssl ca-certificates ca-certificates-mono python3 iputils-ping; do
    dpkg-query -W -f='${Status}' "$pkg" 2>/dev/null | grep -q "install ok installed" || need+=("$pkg")
done
if [ "${#need[@]}" -gt 0 ]; then
    log "installing ${need[*]}"
    export DEBIAN_FRONTEND=noninteractive
    apt-get update -q
    apt-get install -y -q --no-install-recommends "${need[@]}" </dev/null
fi
PY=/usr/bin/python3
[ -x "$PY" ] || die "no /usr/bin/python3"

# --- /etc/hosts ---------------------------------------------------------------------------------
# Appended in place (not replaced), since /etc/hosts may be a bind mount.
for name in "$LICENCE_HOST" "$PING_HOST"; do
    current="$(awk -v n="$name" '$1 !~ /^#/ { for (i = 2; i <= NF; i++) { if ($i ~ /^#/) break; if (tolower($i) == n) { print $1; exit } } }' /etc/hosts)"
    if [ -z "$current" ]; then
        log "adding '127.0.0.1 $name' to /etc/hosts"
        printf '127.0.0.1\t%s\t%s\n' "$name" "$HOSTS_MARK" >>/etc/hosts
    elif [ "$current" != "127.0.0.1" ]; then
        die "/etc/hosts already maps $name to $current; remove that line first"
    fi
done
for name in "$LICENCE_HOST" "$PING_HOST"; do
    getent ahostsv4 "$name" | awk '{ print $1; exit }' | grep -qx '127.0.0.1' \
        || die "$name does not resolve to 127.0.0.1 (check /etc/nsswitch.conf)"
done

# --- certificate (made once) --------------------------------------------------------------------
cert_ok() {
    [ -s "$CERT" ] && [ -s "$KEY" ] \
        && openssl x509 -in "$CERT" -noout -checkend 2592000 >/dev/null 2>&1 \
        && openssl x509 -in "$CERT" -noout -ext subjectAltName 2>/dev/null | grep -q "DNS:$LICENCE_HOST" \
        && [ "$(openssl x509 -in "$CERT" -noout -pubkey | openssl sha256)" = "$(openssl pkey -in "$KEY" -pubout | openssl sha256)" ]
}
if ! cert_ok; then
    log "making a self-signed certificate for $LICENCE_HOST in $CERT_DIR"
    install -d -m 755 "$CERT_DIR"
    cat >"$CERT_DIR/openssl.cnf" <<EOF
# Made by stubs/licence/install.sh: certificate of the dradaRia licence-server STAND-IN.
[req]
distinguished_name = dn
x509_extensions = v3
prompt = no
[dn]
CN = $LICENCE_HOST
O = dradaRia licence stand-in (always refuses; not the real server)
[v3]
subjectAltName = DNS:$LICENCE_HOST
basicConstraints = critical, CA:TRUE, pathlen:0
keyUsage = critical, digitalSignature, keyEncipherment, keyCertSign
extendedKeyUsage = serverAuth
subjectKeyIdentifier = hash
EOF
    umask 077
    openssl req -x509 -config "$CERT_DIR/openssl.cnf" -newkey rsa:2048 -nodes -sha256 -days 3650 \
        -keyout "$KEY.new" -out "$CERT.new" 2>/dev/null
    umask 022
    chmod 600 "$KEY.new"; chmod 644 "$CERT.new"
    mv -f "$KEY.new" "$KEY"; mv -f "$CERT.new" "$CERT"
fi

# --- trust: system CA store, then Mono's ---------------------------------------------------------
if ! cmp -s "$CERT" "$SYS_CA"; then
    log "adding the certificate to the system CA store"
    install -m 644 "$CERT" "$SYS_CA"
fi
update-ca-certificates >/dev/null 2>&1 || die "update-ca-certificates failed"
grep -qF "$(sed -n '2p' "$CERT")" /etc/ssl/certs/ca-certificates.crt \
    || die "the certificate is not in /etc/ssl/certs/ca-certificates.crt"
log "syncing Mono's certificate store (cert-sync)"
cert-sync --quiet /etc/ssl/certs/ca-certificates.crt

# --- server -------------------------------------------------------------------------------------
# 0: our stand-in answers on 443 with a trusted certificate; 1: nothing listens; 2: something else.
probe() {
    "$PY" - "$LICENCE_HOST" <<'EOF'
import socket, ssl, sys, http.client
host = sys.argv[1]
try:
    socket.create_connection(("127.0.0.1", 443), timeout=2).close()
except OSError:
    sys.exit(1)
try:
    ctx = ssl.create_default_context(cafile="/etc/ssl/certs/ca-certificates.crt")
    c = http.client.HTTPSConnection(host, 443, timeout=5, context=ctx)
    c.request("POST", "/erp/LisansKontrol.php", body="mac=00:00:00:00:00:00",
              headers={"Content-Type": "application/x-www-form-urlencoded"})
    r = c.getresponse()
    text = r.read().decode("utf-8").strip()
    ok = r.status == 200 and text.startswith("Lisans bulunamad") and text != "Okkk"
    sys.exit(0 if ok else 2)
except Exception as e:
    print("probe: %s" % e, file=sys.stderr)
    sys.exit(2)
EOF
}

set +e; probe 2>/dev/null; state=$?; set -e
if [ "$state" -eq 0 ]; then
    log "already running on https://$LICENCE_HOST/ (127.0.0.1:443)"
elif [ "$state" -eq 2 ]; then
    # Maybe our own stand-in, still starting, or one left from a certificate now replaced.
    oldpid="$(cat "$PIDFILE" 2>/dev/null || true)"
    if [ -n "$oldpid" ] && tr '\0' ' ' <"/proc/$oldpid/cmdline" 2>/dev/null | grep -q "licence/server.py"; then
        log "restarting the stand-in (pid $oldpid)"
        kill "$oldpid" 2>/dev/null || true
        for _ in $(seq 1 50); do kill -0 "$oldpid" 2>/dev/null || break; sleep 0.1; done
        state=1
    else
        die "something other than the stand-in listens on 127.0.0.1:443"
    fi
fi
if [ "$state" -eq 1 ]; then
    log "starting $SERVER (log: $LOG)"
    setsid nohup "$PY" "$SERVER" --host 127.0.0.1 --port 443 --cert "$CERT" --key "$KEY" \
        </dev/null >>"$LOG" 2>&1 &
    echo $! >"$PIDFILE"
    for _ in $(seq 1 100); do
        set +e; probe 2>/dev/null; state=$?; set -e
        [ "$state" -eq 0 ] && break
        sleep 0.2
    done
    if [ "$state" -ne 0 ]; then
        tail -n 20 "$LOG" >&2 || true
        die "the stand-in does not answer on https://$LICENCE_HOST/"
    fi
    log "running (pid $(cat "$PIDFILE")) on https://$LICENCE_HOST/ (127.0.0.1:443); it always refuses"
fi
