'替身：VSTO Runtime 安裝程式 (vstor_redist.exe)。
'精靈以 /q /norestart 執行本程式；本程式如同真正的安裝程式，寫入表示已安裝 VSTO Runtime 的登錄值後結束。
Imports Microsoft.Win32
Module VstoRedist

    Sub Main()
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\VSTO Runtime Setup\v4R")
            key.SetValue("Version", "10.0.60910")
        End Using
        Console.WriteLine("VSTO Runtime 已安裝")
    End Sub

End Module
