#!/bin/bash
# Stand-in setup for the vendor's update and translation server: points www.vendor.example at
# 127.0.0.1 in /etc/hosts, makes a self-signed certificate for it once and adds it to the system
# and Mono trust stores, then starts server.py (if not already running) serving www/ of this
# checkout on 127.0.0.1:443. Needs root; start.sh and tests/run call it.
here=$(cd "$(dirname "$0")" && pwd)
name=www.vendor.example
crt=/usr/local/share/ca-certificates/vendor-example-stub.crt
key=/etc/ssl/private/vendor-example-stub.key
pidfile=/run/vendor-example-stub.pid

grep -q "[[:space:]]$name\$" /etc/hosts || echo "127.0.0.1 $name" >> /etc/hosts

if [ ! -s "$crt" ] || [ ! -s "$key" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=$name" \
        -addext "subjectAltName=DNS:$name" -addext "basicConstraints=critical,CA:TRUE" \
        -keyout "$key" -out "$crt" 2>/dev/null || exit 1
    update-ca-certificates >/dev/null 2>&1
    cert-sync --quiet /etc/ssl/certs/ca-certificates.crt >/dev/null || exit 1
fi

# A stand-in already serving this checkout's www/ is kept; one serving another checkout is replaced.
if read -r pid folder 2>/dev/null < "$pidfile" && kill -0 "$pid" 2>/dev/null; then
    [ "$folder" = "$here/www" ] && exit 0
    kill "$pid"
    while kill -0 "$pid" 2>/dev/null; do sleep 0.1; done
fi
setsid /usr/bin/python3 "$here/server.py" "$here/www" "$crt" "$key" >/tmp/vendor-example-stub.log 2>&1 < /dev/null &
echo "$! $here/www" > "$pidfile"
for i in $(seq 50); do
    (exec 3<>/dev/tcp/127.0.0.1/443) 2>/dev/null && exit 0
    sleep 0.1
done
echo "The stand-in server did not start, see /tmp/vendor-example-stub.log" >&2
exit 1
