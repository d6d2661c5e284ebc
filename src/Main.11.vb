Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every document form added to the MDI area has its size watched.
    ''' </summary>
    Private Sub Main_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        If TypeOf e.Control Is MdiClient Then
            AddHandler e.Control.ControlAdded, Sub(s, d) AddHandler d.Control.Resize, AddressOf DokowanieOkna
        End If
    End Sub

    ''' <summary>
    ''' Under Mono a maximized MDI child is given the bounds of a four-pixel border around the MDI
    ''' area whatever its border style, while Dock = Fill pulls it back inside, and the two reset
    ''' each other's bounds for many seconds. A maximized form therefore gives up docking until it
    ''' is shown in another state.
    ''' </summary>
    Private Sub DokowanieOkna(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Okno As Form = sender
        If Okno.WindowState = FormWindowState.Maximized Then
            Okno.Dock = DockStyle.None
        Else
            Okno.Dock = DockStyle.Fill
        End If
    End Sub

    ''' <summary>
    ''' Status message: Kolor Green for success, IndianRed for a refusal; Polish or English by
    ''' Form7.CheckBox12.
    ''' </summary>
    Public Sub Powiadom(ByVal Kolor As Color, ByVal PL As String, ByVal EN As String)
        Dim f7 As Form7 = Application.OpenForms("Form7")
        Komunikat.BackColor = Kolor
        Timer1.Enabled = True
        If f7.CheckBox12.Checked = False Then
            Komunikat.Text = UCase(PL)
        Else
            Komunikat.Text = UCase(EN)
        End If
    End Sub
End Class
