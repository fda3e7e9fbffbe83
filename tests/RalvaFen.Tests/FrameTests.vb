Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class FrameTests

    Private ReadOnly Form As New Form1()

    <Fact>
    Public Sub AddChkSumMakesTheFrameSumAMultipleOf256()
        ' 03+00+01+F6 sums to FA (250), so the checksum 06 brings the frame to 256.
        Assert.Equal("030001F606", Chiama(Form, "AddChkSum", "030001F6"))
        ' 01+00+FF is already 256, so the checksum is 00.
        Assert.Equal("0100FF00", Chiama(Form, "AddChkSum", "0100FF"))
    End Sub

    <Fact>
    Public Sub HexConvPadsCutsAndReversesBytes()
        Assert.Equal("0005", Chiama(Form, "HexConv", 5L, 4S, False))
        Assert.Equal("2C", Chiama(Form, "HexConv", 300L, 2S, False))
        ' 750 is 2EE, padded to 02EE, then its two bytes swapped.
        Assert.Equal("EE02", Chiama(Form, "HexConv", 750L, 4S, True))
    End Sub

    <Fact>
    Public Sub CheckAckTakesAnAckAndAOneByteReplyButNotANak()
        ' Risposta is the request's echo followed by the reply, whose fourth byte 00 is the ACK
        ' and 05 the NAK.
        Form.Risposta = "030001F606" & "01000300FC"
        Assert.True(Chiama(Form, "CheckAck", "03"))
        Form.Risposta = "030001F606" & "0101030041BA"
        Assert.True(Chiama(Form, "CheckAck", "03"))
        Form.Risposta = "030001F606" & "01000305F7"
        Assert.False(Chiama(Form, "CheckAck", "03"))
    End Sub

End Class
