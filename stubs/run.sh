#!/usr/bin/env bash
# 以 stubs/ 的替身執行指令 (於目前目錄)：設定 Office 登錄項目，於 app.config 所指的 localhost 連接埠啟動
# 更新服務替身 (記錄於 UpdateServer.log)，並將 caspol 替身以精靈啟動它的名稱放在目前目錄；指令結束時停止更新服務。
# mono 啟動 C:\Windows\...\caspol.exe 時，要求目前目錄下有該名稱 (含反斜線) 的可執行檔，並由 C:/Windows/... 讀取它。
set -e
stubs=$(cd "$(dirname "$0")" && pwd)
port=$(grep -o 'localhost:[0-9]*' "$stubs/../src/app.config" | cut -d: -f2)

mono "$stubs/Office/bin/Debug/net48/Office.exe"
for fw in Framework Framework64; do
    dir="C:/Windows/Microsoft.Net/$fw/v4.0.30319"
    mkdir -p "$dir"
    cp "$stubs/Caspol/bin/Debug/net48/caspol.exe" "$dir/"
    install -m 755 "$dir/caspol.exe" "${dir//\//\\}\\caspol.exe"
done
mono "$stubs/UpdateServer/bin/Debug/net48/UpdateServer.exe" "$port" > UpdateServer.log 2>&1 &
trap "kill $!" EXIT
for i in $(seq 50); do (exec 3<>"/dev/tcp/localhost/$port") 2>/dev/null && break; sleep 0.2; done
"$@"
