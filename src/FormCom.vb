''' <summary>
''' Shows a modal serial port picker and hands the chosen port number back to the caller. ApriForm
''' copies the caller's value into selected_port_number, defaults the result to Cancel and blocks in
''' ShowDialog. The Load handler fills the combo box with the system's serial port names and
''' preselects the matching one. The OK handler parses the chosen name back into the field. When the
''' dialog returns, ApriForm writes the field into the ByRef argument and returns the recorded
''' button result. The form disposes itself when it closes.
''' </summary>
Public Class FormCom

    Private selected_port_number As Integer
    Private port_number As Integer()
    Private bottone_premuto As DialogResult

    '************************************************************************
    '* Nome       : ApriForm                                                *
    '* Descrizione: Apre Form di scelta della COM.                          *
    '* DateTime   : 04/03/2011                                              *
    '************************************************************************
    Public Function ApriForm(ByRef port_number As Integer) As DialogResult

        Try

            selected_port_number = port_number

            ' Cancel is the default, so closing the window with its close box, without pressing
            ' either button, still reports Cancel.
            bottone_premuto = DialogResult.Cancel

            Me.ShowDialog()

            ' The argument is written back after Cancel too, but then it keeps the value it came
            ' in with, because only the OK handler changes the field.
            port_number = selected_port_number

            ApriForm = bottone_premuto

        Catch ex As Exception

            ' If ShowDialog throws, this reports Cancel and leaves the argument unchanged.
            ApriForm = DialogResult.Cancel

        End Try

    End Function

    Private Sub FormCom_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()

    End Sub

    Private Sub FormCom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            ButtonOk.Enabled = False

            Dim ports As String()

            ports = System.IO.Ports.SerialPort.GetPortNames()

            ComboBoxCom.Items.Clear()

            Dim port_name As String

            Dim i As Integer

            For Each port_name In ports

                ComboBoxCom.Items.Add(port_name)

                ' Only positive numbers are matched; for example, 3 selects the entry "COM3". i is
                ' the index the name was just added at.
                If selected_port_number > 0 Then If port_name = "COM" & selected_port_number Then ComboBoxCom.SelectedIndex = i

                i = i + 1

            Next

            ' i counts the added names, so OK stays disabled when the system reports no serial
            ' ports.
            If i > 0 Then

                ButtonOk.Enabled = True
                If ComboBoxCom.SelectedIndex < 0 Then ComboBoxCom.SelectedIndex = 0

            End If

        Catch ex As Exception

        End Try

    End Sub

    '************************************************************************
    '* Nome       : ButtonOk_Click                                          *
    '* Descrizione: Selezione Com.                                          *
    '* DateTime   : 04/03/2011                                              *
    '************************************************************************
    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click

        If ComboBoxCom.SelectedIndex < 0 Then Exit Sub

        Dim port_name As String

        port_name = ComboBoxCom.Text

        ' Substring(3) drops the first three characters, so "COM12" gives 12.
        selected_port_number = CInt(port_name.Substring(3))

        bottone_premuto = DialogResult.OK

        Me.Close()

    End Sub

    '************************************************************************
    '* Nome       : ButtonAnnulla_Click                                     *
    '* Descrizione: Chiude Form di scelta della COM senza selezionarne      *
    '*              alcuna.                                                 *
    '* DateTime   : 04/03/2011                                              *
    '************************************************************************
    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click

        bottone_premuto = DialogResult.Cancel

        Me.Close()

    End Sub

End Class
