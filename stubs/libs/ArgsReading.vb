' Stand-in for the command-line library ArgsReading, which no package registry here serves.
' Only the member the program calls.
Namespace ArgsReading

    Public Class ArgsReader
        Private ReadOnly _args As IList(Of String)

        Public Sub New(args As IEnumerable(Of String))
            _args = args.ToList()
        End Sub

        ''' <summary>
        ''' The value after "--name" (or "-name"), or the text after "--name=". Nothing when the
        ''' option is absent; an option without a value throws.
        ''' </summary>
        Public Function ReadOption(name As String) As String
            For i As Integer = 0 To _args.Count - 1
                Dim arg As String = _args(i)
                For Each prefix In {"--", "-"}
                    If arg = prefix & name Then
                        If i + 1 >= _args.Count Then Throw New ArgumentException("Option '" & arg & "' has no value.")
                        Return _args(i + 1)
                    End If
                    If arg.StartsWith(prefix & name & "=") Then Return arg.Substring(prefix.Length + name.Length + 1)
                Next
            Next
            Return Nothing
        End Function
    End Class

End Namespace
