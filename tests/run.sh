#!/usr/bin/env bash
# 建置並執行所有測試：xunit 主控台執行器於 xvfb-run 下以 mono 執行，並使用 stubs/ 的替身。
# 執行器複製到測試輸出目錄，使 Application.StartupPath (vstor_redist.exe 所在) 即為該目錄。
set -e
cd "$(dirname "$0")/.."
bash build.sh
out=tests/bin/Debug/net48
cp "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/* "$out/"
cd "$out"
bash ../../../../stubs/run.sh xvfb-run -a env MONO_IOMAP=all mono xunit.console.exe Setup.Tests.dll -noshadow
