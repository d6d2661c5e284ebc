' Lets this options form change another form's layout and send a short feedback mail. Three check
' boxes each show or hide a matching label, an input control and a DataGridView3 column on the
' Form14 default instance. Two radio buttons set the target caption on Form14 and on the open
' Form3 to PPM or FPY, in Polish or English depending on CheckBox12. sendEmail builds one message
' from the current culture, Form2's PelnaWersja and two of this form's controls, then sends it
' over SMTP.
Imports System.Threading
Imports System.Net.Mail
Imports System.Net
Imports System.Text
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label

    Public Sub sendEmail()

        ' Any runtime error, such as Form2 not being open or a failed send, jumps to ErrorHandler,
        ' which just leaves the method, so the caller never learns whether the mail went out.
        On Error GoTo ErrorHandler

        Dim forma2 As Form2 = Application.OpenForms.Item("Form2")

        Dim message As New MailMessage

        message.Subject = Main.QdocVer11ToolStripMenuItem.Text
        message.To.Add("feedback@mail.example")

        message.From = New MailAddress("feedback@mail.example")
        ' The parts are joined with "..", so a pl-PL culture gives a body like
        ' "pl-PL..<PelnaWersja>..<TextBox18 text>..<Label17 text>". Because IsBodyHtml is set, any
        ' markup typed in TextBox18 is sent as HTML.
        message.Body = Thread.CurrentThread.CurrentCulture.ToString() & ".." & forma2.PelnaWersja & ".." & TextBox18.Text & ".." & Label17.Text
        message.IsBodyHtml = True
        message.BodyEncoding = Encoding.UTF8
        Dim smtp As New SmtpClient("smtp.poczta.onet.pl")
        smtp.EnableSsl = True
        smtp.Credentials = New NetworkCredential("feedback@mail.example", "YOUR_SMTP_PASSWORD")

        ' The string is converted to the Integer port. With EnableSsl, SmtpClient uses STARTTLS on
        ' this port. Timeout is in milliseconds, so Send gives up after 10 seconds.
        smtp.Port = "587"
        smtp.Timeout = 10000
        smtp.Send(message)
        Exit Sub
ErrorHandler:

    End Sub

    ''' <summary>
    ''' The column indexes 1, 5 and 4 in these three handlers depend on the column order of
    ''' DataGridView3 on Form14. Reordering those columns would toggle the wrong column.
    ''' </summary>
    Private Sub CheckBox13_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckedChanged
        If CheckBox13.Checked = True Then
            Form14.Label5.Visible = True
            Form14.ComboBox1.Visible = True
            Form14.DataGridView3.Columns(1).Visible = True
        Else
            Form14.Label5.Visible = False
            Form14.ComboBox1.Visible = False
            Form14.DataGridView3.Columns(1).Visible = False
        End If
    End Sub

    Private Sub CheckBox14_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox14.CheckedChanged
        If CheckBox14.Checked = True Then
            Form14.Label7.Visible = True
            Form14.TextBox2.Visible = True
            Form14.DataGridView3.Columns(5).Visible = True
        Else
            Form14.Label7.Visible = False
            Form14.TextBox2.Visible = False
            Form14.DataGridView3.Columns(5).Visible = False
        End If
    End Sub
    Private Sub CheckBox15_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox15.CheckedChanged
        If CheckBox15.Checked = True Then
            Form14.Label11.Visible = True
            Form14.CheckBox1.Visible = True
            Form14.DataGridView3.Columns(4).Visible = True
        Else
            Form14.Label11.Visible = False
            Form14.CheckBox1.Visible = False
            Form14.DataGridView3.Columns(4).Visible = False
        End If
    End Sub
    ''' <summary>
    ''' This runs on Click and acts only if RadioButton2 ends up checked. CheckBox12 checked gives
    ''' English text and unchecked gives Polish. Form3 must be open, or f3 is Nothing and
    ''' setting Label16 throws with no handler here.
    ''' </summary>
    Private Sub RadioButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        Dim f3 As Form3 = Application.OpenForms.Item("Form3")
        If RadioButton2.Checked Then

            If Not CheckBox12.Checked Then
                Form14.ToolStripLabel3.Text = "Cel FPY"
                f3.Label16.Text = "Cel FPY [%]"
            Else

                Form14.ToolStripLabel3.Text = "FPY target"
                f3.Label16.Text = "FPY target [%]"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors RadioButton2_Click for the PPM target. Unlike the FPY captions, Form3's label here
    ''' gets no "[%]" suffix.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        Dim f3 As Form3 = Application.OpenForms.Item("Form3")
        If RadioButton1.Checked Then

            If Not CheckBox12.Checked Then
                Form14.ToolStripLabel3.Text = "Cel PPM"
                f3.Label16.Text = "Cel PPM"
            Else

                Form14.ToolStripLabel3.Text = "PPM target"
                f3.Label16.Text = "PPM target"
            End If
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
