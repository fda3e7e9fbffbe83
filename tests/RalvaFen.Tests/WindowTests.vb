Imports Xunit

' The port dialog, the model chosen by hand and the window's opacity keys.
Public Class WindowTests

    ' Under Linux the system lists /dev paths: the dialog is filled as Windows would fill it, then
    ' a button is clicked once the dialog waits for one.
    Private Shared Sub Rispondi(dialog As FormCom, ok As Boolean)
        AddHandler dialog.Shown,
            Sub()
                dialog.ComboBoxCom.Items.Clear()
                dialog.ComboBoxCom.Items.AddRange({"COM1", "COM32"})
                dialog.ComboBoxCom.SelectedIndex = 1
                Dim button As Button = If(ok, dialog.ButtonOk, dialog.ButtonAnnulla)
                ' Posted with BeginInvoke, the click runs from the dialog's own message loop after
                ' Shown returns.
                dialog.BeginInvoke(New MethodInvoker(AddressOf button.PerformClick))
            End Sub
    End Sub

    <Fact>
    Public Sub PortDialogCancelKeepsThePortAndOkTakesTheChosenOne()
        Using first As New Linea(31), second As New Linea(32)
            Dim form As Form1 = Avvia(31)
            Dim ini As New cIniFiles(form.FILE_CONFIG)
            ' The handler goes on the My.Forms default instance of FormCom, the one the menu item
            ' is expected to show.
            Rispondi(Global.RalvaFen.My.MyProject.Forms.FormCom, False)
            form.PortaSerialeToolStripMenuItem.PerformClick()
            ' Cancel leaves COM31 chosen and open.
            Assert.Equal({"COM31", "COM31"}, {form.SerialPort1.PortName, form.ToolStripStatusLabelCom.Text})
            Assert.True(form.SerialPort1.IsOpen)
            Rispondi(Global.RalvaFen.My.MyProject.Forms.FormCom, True)
            form.PortaSerialeToolStripMenuItem.PerformClick()
            Assert.Equal({"COM32", "COM32"}, {form.SerialPort1.PortName, form.ToolStripStatusLabelCom.Text})
            Assert.True(form.SerialPort1.IsOpen)
            ' OK opens COM32 and saves 32 in Config.ini.
            Assert.Equal(32, ini.GetInteger("Seriale", "com"))
            form.Hide()
        End Using
    End Sub

    <Fact>
    Public Sub ModelIsChosenByHand()
        Using New Linea(33)
            Dim form As Form1 = Avvia(33)
            form.RadioButtonEvo.Checked = True
            Assert.True(form.GroupBoxSorter.Visible)
            ' OnClick is protected, so it is raised through reflection; a click on the hopper
            ' picture chooses the Discriminator and hides the sorter.
            Chiama(form.PictureBoxHopper, "OnClick", EventArgs.Empty)
            Assert.True(form.RadioButtonDsc.Checked)
            Assert.False(form.GroupBoxSorter.Visible)
            form.NumericUpDownSorterCh2.BackColor = Color.Red
            ' Setting a value turns the red background back to white.
            form.NumericUpDownSorterCh2.Value = 3
            Assert.Equal(Color.White, form.NumericUpDownSorterCh2.BackColor)
            form.Hide()
        End Using
    End Sub

    ' Keys pressed as on the keyboard, in the window that has the input focus.
    Private Shared Sub Premi(form As Form1, keys As String, opacity As Double)
        ' xdotool focuses the window by its handle, waits for the focus, then sends the keys.
        Dim xdotool As Process = Process.Start("xdotool", "windowfocus --sync " & form.Handle.ToInt64() & " key " & keys)
        ' The opacity is checked once xdotool has exited and the value has arrived, or after ten
        ' seconds.
        Attendi(Function() xdotool.HasExited AndAlso Math.Abs(form.Opacity - opacity) < 0.001)
        Assert.Equal(opacity, form.Opacity, 2)
    End Sub

    <Fact>
    Public Sub F11AndF12StepTheOpacity()
        Using New Linea(34)
            Dim form As Form1 = Avvia(34)
            Premi(form, "F11 F11", 0.9)
            ' Three F12 presses end at 1.0, the largest opacity a form takes.
            Premi(form, "F12 F12 F12", 1.0)
            form.Hide()
        End Using
    End Sub

End Class
