''' <summary>
''' Stores the running OS version in a public module field, prints its major and minor numbers with
''' a Japanese label, then waits for Enter so the console stays open.
''' </summary>
Module Module1

    Public OSver As System.Version = System.Environment.OSVersion.Version

    Public Sub Main()


        Console.WriteLine(String.Format("メジャー バージョン : {0}, マイナー バージョン : {1}", _
                                        OSver.Major, OSver.Minor))
        Console.ReadLine()
    End Sub

End Module
