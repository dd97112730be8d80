#!/usr/bin/env bash
# Builds ZennoVo and runs every test on this machine: installs what is missing, makes the
# certificates, starts Xvfb and the stand-in server of stubs/, runs dotnet test, stops what it
# started by PID and prints "N passed, N failed".
set -u
cd "$(dirname "$0")"
top=$PWD
need=""
command -v mono >/dev/null || need="$need mono-complete"
command -v Xvfb >/dev/null || need="$need xvfb"
command -v openssl >/dev/null || need="$need openssl"
if [ -n "$need" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null || exit 1
fi
work=$(mktemp -d)
export ZENNOVO_CERTS=$work/certs XDG_CONFIG_HOME=$work/config MONO_IOMAP=all
mkdir -p "$ZENNOVO_CERTS" && cd "$ZENNOVO_CERTS" || exit 1
whole() { # true when every part of the RSA key $1 has its full length: Mono's store drops some others
  openssl rsa -in "$1" -noout -text | awk '/^[a-zA-Z]/ { p = $1; next }
    { gsub(/[ \t]/, ""); k = split($0, b, ":"); for (i = 1; i <= k; i++) if (b[i] != "" && !(n[p] == 0 && b[i] == "00")) n[p]++ }
    END { m = n["modulus:"]; exit !(m > 0 && n["privateExponent:"] == m && n["prime1:"] * 2 == m && n["prime2:"] * 2 == m &&
          n["exponent1:"] * 2 == m && n["exponent2:"] * 2 == m && n["coefficient:"] * 2 == m) }'
}
mk() { # name subject days: a self-signed certificate with its key, as .crt, .key and .p12; made again until its key is whole
  for try in $(seq 20); do
    openssl req -x509 -newkey rsa:2048 -nodes -keyout "$1.key" -out "$1.crt" -days "$3" -subj "$2" ${4:+-addext "$4"} || return 1
    whole "$1.key" && break
  done
  whole "$1.key" && openssl pkcs12 -export -legacy -in "$1.crt" -inkey "$1.key" -out "$1.p12" -passout pass:secret
} 2>/dev/null
mk server "/CN=127.0.0.1" 2 "subjectAltName=IP:127.0.0.1" || exit 1
mk client "/CN=TestClient/O=TestOrg" 400 || exit 1
mk expiring "/CN=ExpiringSoon/O=TestOrg" 10 || exit 1
for c in client expiring; do certmgr -add -c -p secret My $c.p12 >/dev/null || exit 1; done
mk nokey "/CN=SenzaChiave/O=TestOrg" 400 && certmgr -add -c My nokey.crt >/dev/null || exit 1
# The stand-ins' certificate is trusted as the host's machine trusts the real services' ones
# (Mono's TLS reads the user's trusted certificates by subject hash).
mkdir -p "$XDG_CONFIG_HOME/.mono/new-certs/Trust"
cp server.crt "$XDG_CONFIG_HOME/.mono/new-certs/Trust/$(openssl x509 -hash -noout -in server.crt).0"
cd "$top"
for p in stubs/ZennoVo.Stubs.vbproj tests/ZennoVo.Tests.vbproj; do
  dotnet build $p -v q -nologo >"$work/build.txt" 2>&1 || { cat "$work/build.txt"; exit 1; }
done
# The stand-in server (stubs/): HTTPS, HTTPS with a client certificate, plain HTTP.
base=$((20000 + RANDOM % 20000))
export STUB_HTTPS=https://127.0.0.1:$base STUB_CLIENTCERT=https://127.0.0.1:$((base + 1)) STUB_HTTP=http://127.0.0.1:$((base + 2))
export STUB_USER=utente STUB_PASSWORD=segreta
mono stubs/bin/Debug/net48/ZennoVo.Stubs.exe "$ZENNOVO_CERTS" $base $((base + 1)) $((base + 2)) $STUB_USER $STUB_PASSWORD >"$work/stub.log" 2>&1 & spid=$!
for i in $(seq 60); do grep -q ready "$work/stub.log" && break; sleep 0.5; done
grep -q ready "$work/stub.log" || { cat "$work/stub.log"; kill $spid; exit 1; }
display=:$((90 + RANDOM % 9))
Xvfb $display -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 & xpid=$!
export DISPLAY=$display
sleep 1
dotnet test tests/ZennoVo.Tests.vbproj --no-build -nologo "$@" 2>&1 | tee "$work/out.txt"
kill $xpid $spid 2>/dev/null; wait $xpid $spid 2>/dev/null
line=$(grep -E "(Passed|Failed)!" "$work/out.txt" | tail -1 | sed -E 's/.*Failed: *([0-9]+), Passed: *([0-9]+), Skipped: *([0-9]+).*/\2 passed, \1 failed, \3 skipped/')
[ -n "${KEEP:-}" ] && echo "kept $work" || rm -rf "$work"
[ -n "$line" ] || { echo "0 passed, 1 failed"; exit 1; }
echo "$line"
case "$line" in *" 0 failed"*) exit 0 ;; *) exit 1 ;; esac
