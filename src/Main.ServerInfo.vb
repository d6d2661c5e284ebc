' Fetches a text file from a web server synchronously and reads its whole body into a string,
' within the main form's partial class.
Imports System.Net
Imports System.IO

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents DalmetroVer11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstrukcjaProgramuDalmetroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Public Sub GetInfofromServer()
        Dim wer As String = "Loading..."
        Dim address = "http://www.docs-vendor.example/roboczy/aaa.txt"
        Dim request As HttpWebRequest = System.Net.WebRequest.Create(address)
        ' Blocks until the server replies; an HTTP error or network failure throws here, before
        ' any stream is opened.
        Dim response As HttpWebResponse = request.GetResponse()
        Dim _s As String
        Dim _stream As StreamReader
        _stream = New StreamReader(response.GetResponseStream())
        _s = _stream.ReadToEnd()
        _stream.Close()
        response.Close()
    End Sub

End Class
