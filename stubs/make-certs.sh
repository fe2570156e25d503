#!/usr/bin/env bash
# 試験用の証明書を作る（代替 ORCA API サーバー用）: 試験用 CA、localhost のサーバー証明書、
# クライアント証明書 client.p12（Mono が読める旧形式の PKCS#12、パスワードは第 2 引数）。
# CA は cert-sync --user で Mono に信頼させる（CA の名前は毎回変え、前の回の CA と混ざらないようにする）。使い方: make-certs.sh <出力フォルダー> <p12 パスワード>
set -euo pipefail
dir=$1; pass=$2
mkdir -p "$dir"; cd "$dir"
openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=Test ORCA CA $(date +%s%N)" -keyout ca.key -out ca.crt 2>/dev/null
openssl req -newkey rsa:2048 -nodes -subj "/CN=localhost" -keyout server.key -out server.csr 2>/dev/null
printf 'subjectAltName=DNS:localhost,IP:127.0.0.1,IP:::1\nextendedKeyUsage=serverAuth\n' > server.ext
openssl x509 -req -in server.csr -CA ca.crt -CAkey ca.key -CAcreateserial -days 3650 -extfile server.ext -out server.crt 2>/dev/null
openssl req -newkey rsa:2048 -nodes -subj "/CN=Test ORCA Client" -keyout client.key -out client.csr 2>/dev/null
printf 'extendedKeyUsage=clientAuth\n' > client.ext
openssl x509 -req -in client.csr -CA ca.crt -CAkey ca.key -CAcreateserial -days 3650 -extfile client.ext -out client.crt 2>/dev/null
openssl pkcs12 -export -in client.crt -inkey client.key -out client.p12 -passout "pass:$pass" \
  -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1
cert-sync --quiet --user ca.crt
