#!/usr/bin/env bash
# Stands in for the vendor's web servers: makes this machine reach the stand-in (WebServerStandin) by the
# vendor's host names, over HTTPS that Mono trusts.
# Usage (as root): setup.sh [FOLDER]   FOLDER defaults to /var/lib/webstandin
#   - /etc/hosts: www.updates-server.example, backup.example, downloads.example -> 127.0.0.1 (when missing)
#   - FOLDER/ca.crt, ca.key: a CA; FOLDER/server.crt, server.key, server.pfx: the server certificate for
#     the three names (subjectAltName), signed by that CA. Made once: kept when they exist.
#   - the CA in /usr/local/share/ca-certificates, update-ca-certificates, and Mono's store (cert-sync)
# Idempotent. Prints the environment the server wants (WEBSTANDIN_PFX).
set -euo pipefail

dir="${1:-/var/lib/webstandin}"
hosts=(www.updates-server.example backup.example downloads.example)
ca_name=webstandin-ca

# Tools, from Debian's packages, when missing.
missing=()
for pkg in openssl ca-certificates ca-certificates-mono libsqlite3-0; do
    dpkg -s "$pkg" >/dev/null 2>&1 || missing+=("$pkg")
done
if ((${#missing[@]})); then
    apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${missing[@]}" >/dev/null
fi

# Host names.
for h in "${hosts[@]}"; do
    if ! grep -Eq "^[[:space:]]*127\.0\.0\.1([[:space:]].*)?[[:space:]]${h//./\\.}([[:space:]]|\$)" /etc/hosts; then
        echo "127.0.0.1 $h" >> /etc/hosts
    fi
done

# CA and server certificate, once.
mkdir -p "$dir"
cd "$dir"
if [[ ! -s ca.crt || ! -s ca.key ]]; then
    openssl req -x509 -newkey rsa:2048 -nodes -sha256 -days 3650 \
        -keyout ca.key -out ca.crt -subj "/O=Stand-in/CN=Stand-in web servers CA" \
        -addext "basicConstraints=critical,CA:TRUE" \
        -addext "keyUsage=critical,keyCertSign,cRLSign" \
        -addext "subjectKeyIdentifier=hash" 2>/dev/null
    rm -f server.crt server.key server.pfx
fi
if [[ ! -s server.crt || ! -s server.key ]]; then
    san=$(printf 'DNS:%s,' "${hosts[@]}"); san=${san%,}
    openssl req -new -newkey rsa:2048 -nodes -sha256 -keyout server.key -out server.csr \
        -subj "/O=Stand-in/CN=${hosts[0]}" 2>/dev/null
    printf '%s\n' "basicConstraints=critical,CA:FALSE" "keyUsage=critical,digitalSignature,keyEncipherment" \
        "extendedKeyUsage=serverAuth" "subjectAltName=$san" \
        "subjectKeyIdentifier=hash" "authorityKeyIdentifier=keyid" > server.ext
    openssl x509 -req -in server.csr -CA ca.crt -CAkey ca.key -CAcreateserial -days 825 -sha256 \
        -extfile server.ext -out server.crt 2>/dev/null
    rm -f server.csr server.ext ca.srl server.pfx
fi
if [[ ! -s server.pfx ]]; then
    # Mono 6.8 reads only the old PKCS#12 ciphers (3DES, SHA-1 MAC), not OpenSSL 3's default AES.
    openssl pkcs12 -export -inkey server.key -in server.crt -certfile ca.crt -name webstandin \
        -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 -passout pass: -out server.pfx
fi
chmod 600 ca.key server.key server.pfx

# Trust: the system store, then Mono's (Debian's mono-keystore hook runs cert-sync; checked, and run if it did not).
if ! cmp -s ca.crt "/usr/local/share/ca-certificates/$ca_name.crt"; then
    cp ca.crt "/usr/local/share/ca-certificates/$ca_name.crt"
    update-ca-certificates >/dev/null 2>&1
fi
mono_has_ca() {
    local f="/usr/share/.mono/new-certs/Trust/$(openssl x509 -noout -subject_hash -in ca.crt).0"
    [[ -s "$f" ]] && [[ "$(openssl x509 -noout -fingerprint -sha256 -in "$f" 2>/dev/null)" == \
                        "$(openssl x509 -noout -fingerprint -sha256 -in ca.crt)" ]]
}
if ! mono_has_ca; then
    cert-sync --quiet /etc/ssl/certs/ca-certificates.crt >/dev/null
fi
if ! mono_has_ca; then
    echo "setup.sh: Mono's certificate store still lacks $dir/ca.crt" >&2
    exit 1
fi

echo "export WEBSTANDIN_PFX=$dir/server.pfx"
