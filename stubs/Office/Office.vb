'替身：Microsoft Office。
'如同安裝 Office (Word 2016，版本 16) 時一樣，設定 HKEY_CLASSES_ROOT\Word.Application\CurVer 的預設值。
Imports Microsoft.Win32
Module Office

    Sub Main()
        Using key As RegistryKey = Registry.ClassesRoot.CreateSubKey("Word.Application\CurVer")
            key.SetValue("", "Word.Application.16")
        End Using
        Console.WriteLine("Word.Application.16 已登錄")
    End Sub

End Module
