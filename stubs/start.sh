#!/bin/bash
# Starts the stand-ins (run as root): points the hosts the program names at this machine,
# makes the SMTP stand-in's certificate and has Mono trust it, then starts the SMTP stand-in on
# 127.0.0.1:587 and the ads file server on 127.0.0.1:80, each once. Logs: stubs/*.log.
set -e
cd "$(dirname "$0")"
for host in smtp.gmail.com publisher.example best.vendor.example www.vendor.example makemoney.vendor.example; do
  grep -q "^127.0.0.1 $host\$" /etc/hosts || echo "127.0.0.1 $host" >> /etc/hosts
done
cert=~/.config/smtp-stand-in  # one certificate for every checkout, so that Mono trusts only it
if [ ! -f $cert/smtp.pfx ]; then
  mkdir -p $cert
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=smtp.gmail.com \
    -addext subjectAltName=DNS:smtp.gmail.com -keyout $cert/key.pem -out $cert/cert.pem 2>/dev/null
  openssl pkcs12 -export -legacy -passout pass: -inkey $cert/key.pem -in $cert/cert.pem -out $cert/smtp.pfx
fi
cert-sync --user $cert/cert.pem > /dev/null
open() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
if ! open 587; then
  dotnet build -v q -nologo smtp > /dev/null
  nohup mono smtp/bin/Debug/net48/SmtpServer.exe $cert/smtp.pfx mailbox > smtp.log 2>&1 &
fi
if ! open 80; then
  nohup python3 -m http.server 80 --bind 127.0.0.1 --directory publisher.example > http.log 2>&1 &
fi
for i in $(seq 50); do open 587 && open 80 && exit 0; sleep 0.2; done
echo "the stand-ins did not start: see stubs/smtp.log and stubs/http.log" >&2; exit 1
