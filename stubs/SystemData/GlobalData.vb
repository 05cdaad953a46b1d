' Stand-in for the host's SystemData.GlobalData, which cannot be had: the program's folder.
Namespace SystemData

    Public Class GlobalData
        Public Shared g_strExecutable As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar)
    End Class

End Namespace
