' Stand-in for the ccTalk coin payout hopper at address 3, so that the program can be run and
' tested without the device. socat joins its standard input and output to a pseudo-terminal.
' The line has one wire: every frame comes back first (the echo), then the reply. The first
' argument is the product name, which picks the model (one with "ev" has a coin sorter). Each
' frame for this address with a good checksum is written in hex on standard error.
Module Hopper

    Const Address As Byte = 3
    Const Serial As Integer = 10000
    Const MsPerCoin As Integer = 400

    Private Product As String
    Private Enabled, Paying As Boolean
    Private ToPay, Paid, Unpaid As Integer
    Private Events As Byte
    Private NextCoin As Date
    Private Output As IO.Stream

    Sub Main(args As String())
        Product = If(args.Length > 0, args(0), "Discriminator")
        Dim input As IO.Stream = Console.OpenStandardInput()
        Output = Console.OpenStandardOutput()
        Do
            Dim head As Byte() = ReadBytes(input, 2)
            Dim rest As Byte() = If(head Is Nothing, Nothing, ReadBytes(input, head(1) + 3))
            If rest Is Nothing Then Exit Do
            Dim frame As Byte() = head.Concat(rest).ToArray()
            Send(frame)
            If frame(0) = Address AndAlso frame.Sum(Function(b) CInt(b)) Mod 256 = 0 Then
                Console.Error.WriteLine(BitConverter.ToString(frame))
                Dim data As Byte() = Answer(frame(3), frame.Skip(4).Take(frame(1)).ToArray())
                Dim reply As Byte() = {frame(2), CByte(If(data Is Nothing, 0, data.Length)), Address, CByte(If(data Is Nothing, 5, 0))}
                If data IsNot Nothing Then reply = reply.Concat(data).ToArray()
                Send(reply.Concat({CByte((256 - reply.Sum(Function(b) CInt(b)) Mod 256) Mod 256)}).ToArray())
            End If
        Loop
    End Sub

    ' The reply's data, or Nothing for a NAK.
    Private Function Answer(header As Byte, data As Byte()) As Byte()
        PayCoins()
        Select Case header
            Case &HF6 : Return Ascii("Stand-in")
            Case &HF4 : Return Ascii(Product)
            Case &HF5 : Return Ascii("Payout")
            Case &HF1 : Return Ascii("1.0")
            Case &HF2 : Return {CByte(Serial And 255), CByte((Serial >> 8) And 255), CByte(Serial >> 16)}
            Case &H1
                EndPayout()
                Enabled = False
                Return {}
            Case &HA4
                Enabled = data.Length = 1 AndAlso data(0) = &HA5
                Return {}
            Case &HD2
                If Product.ToLower.Contains("ev") AndAlso data.Length = 2 AndAlso data(0) <= 3 AndAlso data(1) >= 1 AndAlso data(1) <= 5 Then Return {}
            Case &H86
                If data.Length = 5 AndAlso data(0) + data(1) * 256 + data(2) * 65536 = Serial AndAlso Enabled AndAlso Not Paying Then
                    Events = CByte((Events + 1) And 255)
                    ToPay = data(3) + data(4) * 256
                    Paid = 0
                    Unpaid = 0
                    Paying = ToPay > 0
                    NextCoin = Date.Now.AddMilliseconds(MsPerCoin)
                    Return {}
                End If
            Case &H85 : Return {Events}.Concat(Word(ToPay)).Concat(Word(Paid)).Concat(Word(Unpaid)).ToArray()
            Case &H84
                EndPayout()
                Return Word(Unpaid)
        End Select
        Return Nothing
    End Function

    ' One coin, the largest that fits, each MsPerCoin while a payout runs.
    Private Sub PayCoins()
        While Paying AndAlso Date.Now >= NextCoin
            Dim coin As Integer = {200, 100, 50}.FirstOrDefault(Function(c) c <= ToPay)
            If coin = 0 Then
                EndPayout()
            Else
                ToPay -= coin
                Paid += coin
                Paying = ToPay > 0
            End If
            NextCoin = NextCoin.AddMilliseconds(MsPerCoin)
        End While
    End Sub

    ' What was still to pay becomes unpaid.
    Private Sub EndPayout()
        Unpaid += ToPay
        ToPay = 0
        Paying = False
    End Sub

    Private Function Ascii(s As String) As Byte()
        Return System.Text.Encoding.ASCII.GetBytes(s)
    End Function

    Private Function Word(value As Integer) As Byte()
        Return {CByte(value And 255), CByte((value >> 8) And 255)}
    End Function

    Private Function ReadBytes(input As IO.Stream, count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim got As Integer = 0
        While got < count
            Dim n As Integer = input.Read(buffer, got, count - got)
            If n <= 0 Then Return Nothing
            got += n
        End While
        Return buffer
    End Function

    Private Sub Send(bytes As Byte())
        Output.Write(bytes, 0, bytes.Length)
        Output.Flush()
    End Sub

End Module
