Imports System.Reflection
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class FrameTests

    Private ReadOnly Form As New Form1()

    Private Function Chiama(name As String, ParamArray args() As Object) As Object
        Return GetType(Form1).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, args)
    End Function

    <Fact>
    Public Sub AddChkSumMakesTheFrameSumAMultipleOf256()
        Assert.Equal("030001F606", Chiama("AddChkSum", "030001F6"))
        Assert.Equal("0100FF00", Chiama("AddChkSum", "0100FF"))
    End Sub

    <Fact>
    Public Sub HexConvPadsCutsAndReversesBytes()
        Assert.Equal("0005", Chiama("HexConv", 5L, 4S, False))
        Assert.Equal("2C", Chiama("HexConv", 300L, 2S, False))
        Assert.Equal("EE02", Chiama("HexConv", 750L, 4S, True))
    End Sub

    <Fact>
    Public Sub CheckAckTakesAnAckAndAOneByteReplyButNotANak()
        Form.Risposta = "030001F606" & "01000300FC"
        Assert.True(Chiama("CheckAck", "03"))
        Form.Risposta = "030001F606" & "0101030041BA"
        Assert.True(Chiama("CheckAck", "03"))
        Form.Risposta = "030001F606" & "01000305F7"
        Assert.False(Chiama("CheckAck", "03"))
    End Sub

End Class
