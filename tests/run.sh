#!/usr/bin/env bash
# 全試験: ビルド、試験用証明書、代替サーバーの起動、xunit（Mono、Xvfb）、代替サーバーの停止。
set -eu
cd "$(dirname "$0")/.."
for p in tests/ORCAPatientGetCloud.Tests stubs/OrcaApiServer/OrcaApiServer stubs/UpdatePageServer/UpdatePageServer; do
  dotnet build -nologo -v q "$p.vbproj"
done
export ORCA_TEST_CERTS=$PWD/tests/bin/certs
bash stubs/make-certs.sh "$ORCA_TEST_CERTS" p12pass
version=$(sed -n 's:.*<Version>\(.*\)</Version>.*:\1:p' src/ORCAPatientGetCloud.vbproj)
dotnet stubs/OrcaApiServer/bin/Debug/net10.0/OrcaApiServer.dll 443 tests/patients.csv "$ORCA_TEST_CERTS" orcauser orcapass >/dev/null & pids=$!
dotnet stubs/UpdatePageServer/bin/Debug/net10.0/UpdatePageServer.dll 18081 99.0.0.0 >/dev/null & pids="$pids $!"
dotnet stubs/UpdatePageServer/bin/Debug/net10.0/UpdatePageServer.dll 18082 "$version" >/dev/null & pids="$pids $!"
trap 'kill $pids' EXIT
for port in 443 18081 18082; do
  for i in $(seq 60); do (exec 3<>/dev/tcp/localhost/$port) 2>/dev/null && break; sleep 0.5; done
done
runner=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
MONO_IOMAP=all xvfb-run -a mono "$runner" tests/bin/Debug/net48/ORCAPatientGetCloud.Tests.dll -parallel none -noshadow
