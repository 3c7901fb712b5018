#!/usr/bin/env bash
# 啟動安裝精靈：建置後備妥 stubs/ 的替身 (更新服務、Office、VSTO Runtime 安裝程式、caspol)，於 mono 下執行 Setup.exe
set -e
cd "$(dirname "$0")"
bash build.sh
root=$PWD
out=$root/src/bin/Debug/net48
stubs=$root/stubs
port=$(grep -o 'localhost:[0-9]*' src/app.config | cut -d: -f2)

cp "$stubs/VstoRedist/bin/Debug/net48/vstor_redist.exe" "$out/"
mono "$stubs/Office/bin/Debug/net48/Office.exe"

# 精靈於 run/ 下執行，下載檔存放於此。mono 啟動 C:\Windows\...\caspol.exe 時，要求工作目錄下有
# 該名稱 (含反斜線) 的可執行檔，並由 C:/Windows/... 讀取它
mkdir -p run && cd run
mono "$stubs/UpdateServer/bin/Debug/net48/UpdateServer.exe" "$port" > UpdateServer.log 2>&1 &
trap "kill $!" EXIT
for fw in Framework Framework64; do
    dir="C:/Windows/Microsoft.Net/$fw/v4.0.30319"
    mkdir -p "$dir"
    cp "$stubs/Caspol/bin/Debug/net48/caspol.exe" "$dir/"
    install -m 755 "$dir/caspol.exe" "${dir//\//\\}\\caspol.exe"
done
MONO_IOMAP=all mono "$out/Setup.exe"
