'替身：caspol.exe (程式碼存取安全性原則工具)。
'讀取精靈由標準輸入送出的確認 "y"，將所授與的權限 (各引數以 Tab 分隔) 加入目前目錄的 caspol.log 並印出後以 0 結束；
'未確認則不授與並以 1 結束。
Imports System.IO
Module Caspol

    Function Main(args As String()) As Integer
        If Console.ReadLine() <> "y" Then
            Console.WriteLine("未確認，原則未變更")
            Return 1
        End If
        File.AppendAllText("caspol.log", String.Join(vbTab, args) & vbLf)
        Console.WriteLine("已授與：" & String.Join(" ", args))
        Return 0
    End Function

End Module
