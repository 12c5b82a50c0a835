''' <summary>
''' Lets the user view, edit and pick API keys kept in apikeys.txt in the data directory, one key
''' per line, optionally followed by " -- " and an alias. On load the file is parsed into a
''' two-column grid. When the form closes, the grid is written back, so edits are saved however the
''' form is closed. Double-clicking a cell's content or a row header puts that row's first-column
''' key into SelectedAPIKey and closes the form with DialogResult.OK.
''' </summary>
Public Class frmEditAPIKeys

    Public SelectedAPIKey As String

    Private Sub RestoreAPIKeysWithAlias()
        Log("RestoreAPIKeysWithAlias", LogType.Log_Debug)

        Try
            Try
                grdAPIKeys.Rows.Clear()

                If IO.File.Exists(GetDataDir() & "apikeys.txt") Then
                    Dim s As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(GetDataDir() & "apikeys.txt")

                    Dim line As String
                    Do
                        line = s.ReadLine
                        If Not line Is Nothing Then
                            ' Swapping " -- " for "|" before splitting means a line with two
                            ' separators, or with a literal "|", yields more than two parts and is
                            ' shown whole in the key column with an empty alias; "abc123 -- Shop"
                            ' gives key "abc123" and alias "Shop".
                            line = line.Replace(" -- ", "|")
                            If line.Contains("|") Then
                                Dim myparts() As String = line.Split("|")
                                If myparts.Count = 2 Then
                                    grdAPIKeys.Rows.Add(myparts(0), myparts(1))
                                Else
                                    grdAPIKeys.Rows.Add(line, "")
                                End If
                            Else
                                grdAPIKeys.Rows.Add(line, "")
                            End If

                        End If
                    Loop Until line Is Nothing

                    s.Close()
                End If
            Catch ex As Exception
                Log("RestoreAPIKeysWithAlias Error: " & ex.Message, LogType.Log_Error)
            End Try
        Catch ex As Exception
            Log("RestoreAPIKeysWithAlias Error: " & ex.Message, LogType.Log_Error)
        End Try

    End Sub

    Private Sub SaveAPIKeys()
        Log("SaveAPIKeys", LogType.Log_Debug)

        Try
            Dim myNewData As New Text.StringBuilder

            For i As Integer = 0 To grdAPIKeys.Rows.Count - 1
                Dim myAPIKey As String = ""
                Dim myAlias As String = ""

                If grdAPIKeys(0, i).Value IsNot Nothing Then myAPIKey = grdAPIKeys(0, i).Value.ToString.Trim
                If grdAPIKeys(1, i).Value IsNot Nothing Then myAlias = grdAPIKeys(1, i).Value.ToString.Trim

                ' Only keys of 6 to 39 characters after trimming are written, so shorter or longer
                ' rows, including the grid's empty new row, are dropped from the file; a
                ' one-character alias is left out and only the key is kept.
                If myAPIKey.Length > 5 And myAPIKey.Length < 40 Then
                    If myAlias.Length > 1 Then
                        myNewData.AppendLine(myAPIKey & " -- " & myAlias)
                    Else
                        myNewData.AppendLine(myAPIKey)
                    End If
                End If
            Next

            Try
                ' WriteAllText replaces the whole file, so the file ends up holding exactly the
                ' rows that passed the filter.
                IO.File.WriteAllText(GetDataDir() & "apikeys.txt", myNewData.ToString)
            Catch ex As Exception
                Log("SaveAPIKeys Error: " & ex.Message, LogType.Log_Error)
            End Try

        Catch ex As Exception
            Log("SaveAPIKeys Error: " & ex.Message, LogType.Log_Error)
        End Try

    End Sub


    Private Sub frmEditAPIKeys_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RestoreAPIKeysWithAlias()
    End Sub

    Private Sub grdAPIKeys_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdAPIKeys.CellContentDoubleClick
        ' A row index of -1 is the column header, which holds no key.
        If e.RowIndex < 0 Then Exit Sub
        SelectedAPIKey = grdAPIKeys(0, e.RowIndex).Value
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub grdAPIKeys_RowHeaderMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grdAPIKeys.RowHeaderMouseDoubleClick
        SelectedAPIKey = grdAPIKeys(0, e.RowIndex).Value
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmEditAPIKeys_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        SaveAPIKeys()
    End Sub

    Private Sub grdAPIKeys_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdAPIKeys.CellContentClick

    End Sub
End Class
