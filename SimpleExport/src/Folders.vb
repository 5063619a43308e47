Namespace Global.Simple.FileFunctions

    Public Class Folders

        ''' <summary>
        ''' The program's folder, ending in a separator so that file names can be appended.
        ''' </summary>
        Public Shared Function App() As String
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
        End Function

    End Class

End Namespace
