#!/usr/bin/env bash
# Starts the SMTP stand-in (SmtpServer.vb) on 127.0.0.1:587 in the background. It makes a
# self-signed certificate for localhost, adds it to Mono's trusted store of this user (cert-sync),
# and writes each message received to FOLDER (default: stubs/SmtpServer/mail). The server's pid
# goes to bin/cert/server.pid: `kill "$(cat stubs/SmtpServer/bin/cert/server.pid)"` stops it.
# Usage: stubs/SmtpServer/start.sh [FOLDER]   (needs root for port 587; MONO_IOMAP=all is set)
set -e
here=$(cd "$(dirname "$0")" && pwd)
mail=${1:-$here/mail}
cert=$here/bin/cert
mkdir -p "$cert"
openssl req -x509 -newkey rsa:2048 -nodes -days 30 -subj "/O=PelvaVel/CN=PelvaVel SMTP stand-in" \
  -addext subjectAltName=DNS:localhost -keyout "$cert/key.pem" -out "$cert/cert.pem" 2>/dev/null
openssl pkcs12 -export -inkey "$cert/key.pem" -in "$cert/cert.pem" -out "$cert/cert.pfx" -passout pass:localhost \
  -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1
# A certificate of an earlier start has the same subject, so the same file name in the BTLS store,
# and would be kept.
rm -f "${XDG_CONFIG_HOME:-$HOME/.config}/.mono/new-certs/Trust/$(openssl x509 -hash -noout -in "$cert/cert.pem").0"
cert-sync --user "$cert/cert.pem" >/dev/null
[ -f "$here/bin/Debug/net48/SmtpServer.exe" ] || dotnet build "$here" -v q -nologo >/dev/null
MONO_IOMAP=all nohup mono "$here/bin/Debug/net48/SmtpServer.exe" "$mail" "$cert/cert.pfx" localhost > "$cert/server.log" 2>&1 &
pid=$!
echo $pid > "$cert/server.pid"
for i in $(seq 50); do
  kill -0 $pid 2>/dev/null || break
  grep -q '^SMTP stand-in on ' "$cert/server.log" && exit 0
  sleep 0.2
done
echo "the SMTP stand-in did not start: $(cat "$cert/server.log")" >&2
exit 1
