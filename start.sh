#!/usr/bin/env bash
# 啟動安裝精靈：建置後以 stubs/ 的替身 (更新服務、Office、VSTO Runtime 安裝程式、caspol) 於 mono 下執行 Setup.exe
set -e
cd "$(dirname "$0")"
bash build.sh
out=$PWD/src/bin/Debug/net48
cp stubs/VstoRedist/bin/Debug/net48/vstor_redist.exe "$out/"

# 精靈於 run/ 下執行，下載檔存放於此
mkdir -p run && cd run
bash ../stubs/run.sh env MONO_IOMAP=all mono "$out/Setup.exe"
