Imports Xunit

' Paying out and stopping against the hopper stand-in, and the status rules of Esamina133.
Public Class PayoutTests

    <Fact>
    Public Sub TheAmountIsShownInEuro()
        Dim form As New Form1()
        ' The amount is in cents and is shown with a comma before the two cent digits.
        form.NumericUpDown1.Value = 1250
        Assert.Equal("12,50 Euro", form.InEuro.Text)
        form.NumericUpDown1.Value = 300
        Assert.Equal("3,00 Euro", form.InEuro.Text)
    End Sub

    <Fact>
    Public Sub StartPaysTheAmountRoundedDownAndCountsEachCoin()
        Using New Linea(21)
            Dim form As Form1 = Avvia(21)
            form.NumericUpDown1.Value = 775
            form.TotalDispense.PerformClick()
            Assert.Equal(750D, form.NumericUpDown1.Value)
            Assert.False(form.TotalDispense.Enabled)
            Assert.True(form.ButtonStop.Visible)
            ' The start button coming back on marks the end of the payout.
            Attendi(Function() form.TotalDispense.Enabled)
            Assert.Equal({"1", "0", "750", "0"}, {form.Work.Text, form.Mdapagare.Text, form.Mpagate.Text, form.Mrimaste.Text})
            ' Largest coin first: 200 three times leaves 150, then 100 and 50, so 3, 1 and 1 coins
            ' and 7,50 Euro.
            Assert.Equal({"3", "1", "1", "7,50"}, {form.DueEuroNum.Text, form.UnEuroNum.Text, form.MezzoEuroNum.Text, form.mpagatebis.Text})
            Assert.False(form.ButtonStop.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub StartSendsTheSorterPathsToTheEvolutionFirst()
        Using line As New Linea(22, "Evolution")
            Dim form As Form1 = Avvia(22)
            form.NumericUpDownSorterCh1.Value = 2
            form.NumericUpDownSorterCh2.Value = 3
            form.NumericUpDownSorterCh3.Value = 4
            form.NumericUpDownSorterCh0.Value = 5
            form.NumericUpDown1.Value = 200
            form.TotalDispense.PerformClick()
            Attendi(Function() form.TotalDispense.Enabled)
            ' Each D2 frame carries a channel and its path, channels 1 to 3 then 0, before the A4
            ' A5 enable and the 86 payout.
            Assert.Matches("D2-01-02-..\s+.*D2-02-03-..\s+.*D2-03-04-..\s+.*D2-00-05-..\s+.*A4-A5-..\s+.*-86-", line.Frames())
            Assert.Equal("2,00", form.mpagatebis.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsThePayoutAndFreesTheControls()
        Using line As New Linea(23)
            Dim form As Form1 = Avvia(23)
            form.NumericUpDown1.Value = 5000
            form.TotalDispense.PerformClick()
            ' 5000 would take 25 coins of 200 at 400 ms each, so the stop comes after the first
            ' coin.
            Attendi(Function() form.Mpagate.Text = "200")
            form.ButtonStop.PerformClick()
            ' The stop frame: 03+00+01+84 is 136, and 78 (120) brings it to 256.
            Assert.Contains("03-00-01-84-78", line.Frames())
            Assert.False(form.Timer133.Enabled)
            Assert.True(form.TotalDispense.Enabled)
            Chiama(form, "Timer133_Tick", form, EventArgs.Empty)
            Dim paid As String = form.Mpagate.Text
            Threading.Thread.Sleep(1000)
            ' At 400 ms a coin, a running payout would have paid more in a second; the equal count
            ' shows the hopper has stopped.
            Chiama(form, "Timer133_Tick", form, EventArgs.Empty)
            Assert.Equal({"0", paid}, {form.Mdapagare.Text, form.Mpagate.Text})
            ' Stopping moves what was still to pay into the unpaid count, so paid plus unpaid is
            ' the whole amount.
            Assert.Equal(5000, CInt(form.Mpagate.Text) + CInt(form.Mrimaste.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheWindowStopsTheHopper()
        Using line As New Linea(24)
            Dim form As Form1 = Avvia(24)
            form.NumericUpDown1.Value = 5000
            form.TotalDispense.PerformClick()
            ' Form1_Closed ends the program, which would end the test host with it.
            AddHandler form.Closing, Sub(sender, e) e.Cancel = True
            form.Close()
            Assert.Contains("03-00-01-84-78", line.Frames())
            Assert.False(form.Timer133.Enabled)
            Assert.True(form.TotalDispense.Enabled)
        End Using
    End Sub

    ' Status frames as the program reads them: the echo of its request, then the reply.
    Private Sub Stato(form As Form1, counter As Integer, toPay As Integer, paid As Integer)
        Dim data As String = Hex2(counter) & Hex2(toPay Mod 256) & Hex2(toPay \ 256) & Hex2(paid Mod 256) & Hex2(paid \ 256) & "0000"
        form.RispostaAscii = New String("x"c, data.Length \ 2)
        ' The echo 0300018577 is followed by seven data bytes: counter, to pay and paid as low
        ' then high byte, and unpaid as 0000; RispostaAscii gets one character per data byte.
        Chiama(form, "Esamina133", "0300018577" & "01070300" & data & "00")
    End Sub

    Private Function Hex2(value As Integer) As String
        Return value.ToString("X2")
    End Function

    <Fact>
    Public Sub StatusCountsOnlyARiseOfOneCoinAndBlanksOnABadReply()
        Dim form As New Form1()
        form.MezzoEuroNum.Text = "0" : form.UnEuroNum.Text = "0" : form.DueEuroNum.Text = "0"
        ' A first reading of 150 paid adds no coin to any counter.
        Stato(form, 1, 850, 150)
        Assert.Equal({"0", "0", "0", "150"}, {form.MezzoEuroNum.Text, form.UnEuroNum.Text, form.DueEuroNum.Text, form.Mpagate.Text})
        ' From 150 to 200 is a rise of 50, counted as one 50-cent coin.
        Stato(form, 1, 800, 200)
        Assert.Equal({"1", "0,50"}, {form.MezzoEuroNum.Text, form.mpagatebis.Text})
        form.RispostaAscii = "x"
        ' A reply without the seven status bytes blanks all four fields.
        Chiama(form, "Esamina133", "0300018577010103000041BA")
        Assert.Equal({"", "", "", ""}, {form.Work.Text, form.Mdapagare.Text, form.Mpagate.Text, form.Mrimaste.Text})
    End Sub

End Class
