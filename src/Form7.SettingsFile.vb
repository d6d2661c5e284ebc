' Saves and restores the settings form's values and guards one of its tabs. SaveSettings writes
' each control's value to Settings\settings.txt under the startup folder, one "#Key#value" line
' per setting. ReadSettings reads that file back line by line, matches each key and restores the
' text or checked state that follows it. It also sets target captions on Form14 and Form3 to PPM
' or FPY, in one of two languages chosen by CheckBox12. The Selecting handler blocks tab index 2
' when CheckBox3 is set, or when no DataGridView2 row both matches Label17 and has "True" in its
' eighth cell.
Partial Class Form7
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Saved under the DyskLocal key; while checked, the Selecting handler refuses tab index 2.
    ''' </summary>
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The Selecting handler searches these rows: column 0 is matched against Label17 and column 7
    ''' must read "True" to allow tab 2.
    ''' </summary>
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' Its text identifies the current user's row in DataGridView2 for the Selecting handler.
    ''' </summary>
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Saved under the Naglowki key; when checked, messages and captions use the English texts,
    ''' otherwise the other set.
    ''' </summary>
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' RadioButton2 is saved as poleFpy and RadioButton1 as polePpm; ReadSettings shows PPM
    ''' captions only when RadioButton1 is checked, and FPY captions otherwise.
    ''' </summary>
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Runs before the tab changes, so setting e.Cancel keeps a refused tab from ever appearing.
    ''' Each refusal paints Main.Komunikat red, enables Main.Timer1 and writes a message in the
    ''' language CheckBox12 picks.
    ''' </summary>
    Private Sub TabControl1_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting
        Dim wyswietlGlowneUzytk As Boolean
        ' CheckBox3 is read from the instance found by name in Application.OpenForms, while every
        ' other control here comes from this instance.
        Dim Form7 As Form7 = CType(Application.OpenForms("Form7"), Form7)
        ' The local-disk check comes first, so even a permitted user is refused tab 2 while
        ' CheckBox3 is checked.
        If Form7.CheckBox3.Checked = True And TabControl1.SelectedIndex = 2 Then
            Main.Komunikat.BackColor = Color.IndianRed
            Main.Timer1.Enabled = True
            If CheckBox12.Checked = False Then
                Main.Komunikat.Text = UCase("Zakładka Użytkownicy nie jest aktywna gdy zarządzasz dokumentami z pozycji dysku lokalnego")
            Else
                Main.Komunikat.Text = UCase("Page Users is not active when you are managing documents from local disc level")
            End If
            ' Stays on the tab shown before instead of showing tab 2.
            e.Cancel = True
        Else
            ' The flag is set on a match and never cleared, so one matching row is enough. With
            ' Label17 showing "abc", a row holding "abc" in cell 0 and "True" in cell 7 grants
            ' access.
            For i As Integer = 0 To DataGridView2.Rows.Count - 1
                ' And evaluates both comparisons on every row, and cell 7 must hold exactly the
                ' text "True".
                If Label17.Text = DataGridView2.Rows(i).Cells(0).Value And DataGridView2.Rows(i).Cells(7).Value = "True" Then
                    wyswietlGlowneUzytk = True
                End If
            Next

            ' The flag starts False, so an empty grid refuses tab 2.
            If TabControl1.SelectedIndex = 2 And wyswietlGlowneUzytk = False Then
                Main.Komunikat.BackColor = Color.IndianRed
                Main.Timer1.Enabled = True
                If CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Nie masz uprawnień do przeglądania tej zakładki")
                Else
                    Main.Komunikat.Text = UCase("You do not have an access to this page")
                End If
                e.Cancel = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes one line per setting, each made of the key between hash marks followed by the value.
    ''' Checked states are written as "True" or "False". ReadSettings finds lines by key, so the
    ''' line order here does not matter to it.
    ''' </summary>
    Sub SaveSettings()
On Error GoTo err_

        ' CreateText replaces any existing file. If the Settings folder is absent the call fails,
        ' and the handler logs the error before anything is written.
        Dim writer As IO.StreamWriter = IO.File.CreateText(Application.StartupPath & "\Settings\settings.txt")

        writer.WriteLine("#RowHeight#" & TextBox2.Text)
        writer.WriteLine("#Autofit#" & CheckBox1.Checked)
        writer.WriteLine("#HideFunCol#" & CheckBox2.Checked)
        writer.WriteLine("#FmeaRPN#" & TextBox3.Text)
        writer.WriteLine("#DyskLocal#" & CheckBox3.Checked)
        writer.WriteLine("#Server#" & CheckBox4.Checked)
        writer.WriteLine("#ServerPath#" & TextBox1.Text)
        writer.WriteLine("#ExportWithColor#" & CheckBox10.Checked)
        writer.WriteLine("#Suggest#" & CheckBox11.Checked)
        writer.WriteLine("#TopRpn#" & TextBox14.Text)
        writer.WriteLine("#Sugg1FMEA#" & TextBox15.Text)
        writer.WriteLine("#Sugg2FMEA#" & TextBox16.Text)
        writer.WriteLine("#Sugg1CP#" & TextBox20.Text)
        writer.WriteLine("#Naglowki#" & CheckBox12.Checked)
        writer.WriteLine("#polezmiana#" & CheckBox13.Checked)
        writer.WriteLine("#polekoment#" & CheckBox14.Checked)
        writer.WriteLine("#polenaprawa#" & CheckBox15.Checked)
        writer.WriteLine("#poleFpy#" & RadioButton2.Checked)
        writer.WriteLine("#polePpm#" & RadioButton1.Checked)
        writer.WriteLine("#poleprzedzial#" & TextBox22.Text)
        writer.WriteLine("#poleSplitColumn#" & CheckBox16.Checked)
        writer.WriteLine("#poleAddDocColumn#" & CheckBox17.Checked)
        writer.WriteLine("#poleAddExtraFmea#" & CheckBox18.Checked)
        writer.WriteLine("#poleAddExtraCp#" & CheckBox19.Checked)
        writer.WriteLine("#TextAddExtraFmea#" & TextBox23.Text)
        writer.WriteLine("#TextAddExtraCp#" & TextBox24.Text)

        ' Closing flushes the buffered lines, so the file is complete only after this call.
        writer.Close()
Exit Sub
err_:
' Any failing write jumps here and is logged with the method name, and the rest of the save is
' skipped.
Main.ErrLog(Err.Description, "Form7.SaveSettings")
    End Sub
    ''' <summary>
    ''' A missing file leaves every control unchanged.
    ''' </summary>
    Sub ReadSettings()
On Error GoTo err_
        ' Form3 must be open. Otherwise this lookup gives Nothing, and the first caption
        ' assignment raises an error that ends the read at err_.
        Dim Form3 As Form3 = CType(Application.OpenForms("Form3"), Form3)
        Dim info As Object
        If Not IO.File.Exists(Application.StartupPath & "\Settings\settings.txt") Then Exit Sub
        Dim objReader As New System.IO.StreamReader(Application.StartupPath & "\Settings\settings.txt")
        ' Peek returns -1 at the end of the stream, so the loop runs once per line, empty lines
        ' included.
        Do While objReader.Peek() <> -1
            info = objReader.ReadLine()
            ' InStr returns a 1-based position, or 0 when there is no match, and 0 acts as False.
            ' Each substring starts at the key's length: "#RowHeight#" has 11 characters, so
            ' "#RowHeight#25" gives Substring(11, 2) = "25".
            If InStr(info, "#RowHeight#") Then TextBox2.Text = info.Substring(11, Len(info) - 11)
            ' The text is converted to Boolean on assignment. Any text other than True or False
            ' raises an error, and later lines are left unapplied.
            If InStr(info, "#Autofit#") Then CheckBox1.Checked = info.Substring(9, Len(info) - 9)
            If InStr(info, "#HideFunCol#") Then CheckBox2.Checked = info.Substring(12, Len(info) - 12)
            If InStr(info, "#FmeaRPN#") Then TextBox3.Text = info.Substring(9, Len(info) - 9)
            If InStr(info, "#DyskLocal#") Then CheckBox3.Checked = info.Substring(11, Len(info) - 11)
            ' "#Server#" does not occur inside "#ServerPath#", so the ServerPath line sets only
            ' TextBox1.
            If InStr(info, "#Server#") Then CheckBox4.Checked = info.Substring(8, Len(info) - 8)
            If InStr(info, "#ServerPath#") Then TextBox1.Text = info.Substring(12, Len(info) - 12)
            If InStr(info, "#ExportWithColor#") Then CheckBox10.Checked = info.Substring(17, Len(info) - 17)
            If InStr(info, "#Suggest#") Then CheckBox11.Checked = info.Substring(9, Len(info) - 9)
            If InStr(info, "#TopRpn#") Then TextBox14.Text = info.Substring(8, Len(info) - 8)
            If InStr(info, "#Sugg1FMEA#") Then TextBox15.Text = info.Substring(11, Len(info) - 11)
            If InStr(info, "#Sugg2FMEA#") Then TextBox16.Text = info.Substring(11, Len(info) - 11)
            If InStr(info, "#Sugg1CP#") Then TextBox20.Text = info.Substring(9, Len(info) - 9)
            If InStr(info, "#Naglowki#") Then CheckBox12.Checked = info.Substring(10, Len(info) - 10)
            If InStr(info, "#polezmiana#") Then CheckBox13.Checked = info.Substring(12, Len(info) - 12)
            If InStr(info, "#polekoment#") Then CheckBox14.Checked = info.Substring(12, Len(info) - 12)
            If InStr(info, "#polenaprawa#") Then CheckBox15.Checked = info.Substring(13, Len(info) - 13)
            If InStr(info, "#poleFpy#") Then RadioButton2.Checked = info.Substring(9, Len(info) - 9)
            If InStr(info, "#polePpm#") Then RadioButton1.Checked = info.Substring(9, Len(info) - 9)
            If InStr(info, "#poleprzedzial#") Then TextBox22.Text = info.Substring(15, Len(info) - 15)
            If InStr(info, "#TextAddExtraFmea#") Then TextBox23.Text = info.Substring(18, Len(info) - 18)
            If InStr(info, "#TextAddExtraCp#") Then TextBox24.Text = info.Substring(16, Len(info) - 16)
            If InStr(info, "#poleSplitColumn#") Then CheckBox16.Checked = info.Substring(17, Len(info) - 17)
            If InStr(info, "#poleAddDocColumn#") Then CheckBox17.Checked = info.Substring(18, Len(info) - 18)
            If InStr(info, "#poleAddExtraFmea#") Then CheckBox18.Checked = info.Substring(18, Len(info) - 18)
            If InStr(info, "#poleAddExtraCp#") Then CheckBox19.Checked = info.Substring(16, Len(info) - 16)

            ' This runs after every line rather than once after the loop, so the captions follow
            ' the latest values read and the last pass reflects the whole file.
            If RadioButton1.Checked = True Then
                If CheckBox12.Checked = False Then
                    Form14.ToolStripLabel3.Text = "Cel PPM"
                    Form3.Label16.Text = "Cel PPM"
                Else
                    Form14.ToolStripLabel3.Text = "PPM target"
                    Form3.Label16.Text = "PPM target"
                End If

            Else
                If CheckBox12.Checked = False Then
                    Form14.ToolStripLabel3.Text = "Cel FPY"
                    ' The FPY captions on Form3 carry a percent unit and the PPM ones do not.
                    Form3.Label16.Text = "Cel FPY [%]"
                Else
                    Form14.ToolStripLabel3.Text = "FPY target"
                    Form3.Label16.Text = "FPY target [%]"
                End If

            End If

        Loop
        objReader.Close()
Exit Sub
err_:
Main.ErrLog(Err.Description, "Form7.ReadSettings")
' Closes the reader after a failed read so the file is not left open.
If objReader IsNot Nothing Then objReader.Close()
    End Sub

End Class
