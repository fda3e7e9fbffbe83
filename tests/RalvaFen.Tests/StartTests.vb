Imports Xunit

' Start-up, the port in Config.ini, and the ccTalk box, against the hopper stand-in.
Public Class StartTests

    <Theory>
    <InlineData("Discriminator", False)>
    <InlineData("Evolution", True)>
    Public Sub StartIdentifiesTheHopperOnTheSavedPort(product As String, evolution As Boolean)
        Using New Linea(11, product)
            Dim form As Form1 = Avvia(11)
            Assert.Equal({"Stand-in", product, "Payout", "1.0", "10000"},
                         {form.Produttore.Text, form.Modello.Text, form.Articolo.Text, form.Sw.Text, form.Serie.Text})
            Assert.Equal(evolution, form.RadioButtonEvo.Checked)
            Assert.Equal(evolution, form.GroupBoxSorter.Visible)
            Assert.Equal("COM11", form.ToolStripStatusLabelCom.Text)
            form.Hide()
        End Using
    End Sub

    <Fact>
    Public Sub WithNoHopperOnThePortInitFindsNone()
        Using New Linea(12, Nothing)
            Dim form As New Form1() With {.FILE_CONFIG = Environment.CurrentDirectory & "\Config.ini", .Porta = 12}
            Assert.True(Chiama(form, "ApriLaPorta", 12S))
            Assert.False(Chiama(form, "Init", False))
            ' A reply that stops after its length byte (the line echoes what the tick writes), then
            ' silence: the frame is sent once more and, with no reply to it, nothing is returned. A
            ' frame still being resent after three seconds finds the port closed.
            Dim ticks As Integer
            Using clock As New Windows.Forms.Timer() With {.Interval = 100, .Enabled = True}
                AddHandler clock.Tick,
                    Sub()
                        ticks += 1
                        If ticks = 1 Then form.SerialPort1.Write(New Byte() {1, 3}, 0, 2)
                        If ticks = 30 Then form.SerialPort1.Close()
                    End Sub
                Assert.Equal("", Chiama(form, "SendHeader", "03", "F5", "", 500S))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ThePortOpenedIsSavedAndReadBackAtTheNextStart()
        Using New Linea(13)
            Dim form As New Form1() With {.FILE_CONFIG = Environment.CurrentDirectory & "\Config.ini", .Porta = 13}
            Assert.True(Chiama(form, "ApriLaPorta", 13S))
            Dim nextStart As New Form1() With {.FILE_CONFIG = form.FILE_CONFIG}
            Assert.True(nextStart.Load_Config())
            Assert.Equal(13S, nextStart.Porta)
        End Using
    End Sub

    <Fact>
    Public Sub TheCcTalkBoxShowsTheFrameTheReplyAndItsText()
        Using New Linea(14)
            Dim form As New Form1() With {.FILE_CONFIG = Environment.CurrentDirectory & "\Config.ini", .Porta = 14}
            Chiama(form, "ApriLaPorta", 14S)
            Chiama(form, "SendHeader", "03", "F5", "", 500S)
            Assert.Equal("030001F507", form.TxTerminal.Text)
            Assert.Equal("010603005061796F757474", form.RxTerminal.Text)
            Assert.Equal("Payout", form.RxAscii.Text)
        End Using
    End Sub

End Class
