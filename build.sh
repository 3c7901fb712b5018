#!/usr/bin/env bash
# 安裝所需套件 (mono、Xvfb)，並建置安裝精靈、stubs/ 的替身程式與測試
set -e
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v xauth >/dev/null; then
    apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q mono-complete xvfb xauth
fi
for p in src stubs/UpdateServer stubs/VstoRedist stubs/Office stubs/Caspol tests; do
    if [ -d "$p" ]; then dotnet build "$p" -nologo -v q; fi
done
