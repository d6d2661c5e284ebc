Partial Public Class Form9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the grid in the "~" format that the Load_*_new readers take: every cell followed by
    ''' "~", every row ended by a line break; the new-row placeholder is skipped.
    ''' </summary>
    Public Sub SaveGridDataInFile(ByVal Tabela As DataGridView, ByVal Plik As String)
        On Error GoTo err_
        Dim Zapis As New System.IO.StreamWriter(Plik, False)
        For Each Wiersz As DataGridViewRow In Tabela.Rows
            If Not Wiersz.IsNewRow Then
                For Each Komorka As DataGridViewCell In Wiersz.Cells
                    Zapis.Write(Komorka.Value & "~")
                Next
                Zapis.Write(vbCrLf)
            End If
        Next
        Zapis.Close()
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form9.SaveGridDataInFile")
    End Sub

End Class
