Module Module1

    Public OSver As System.Version = System.Environment.OSVersion.Version

    Public Sub Main()


        Dim str As String = String.Format("メジャー バージョン : {0}, マイナー バージョン : {1}", _
                                            OSver.Major, OSver.Minor)
        Console.WriteLine(str)
        ' Waits for Enter so the console window stays open after printing.
        Console.ReadLine()
    End Sub

End Module
