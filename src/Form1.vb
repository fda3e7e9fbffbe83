' Runs a Windows Forms test panel for a coin hopper that speaks ccTalk-style frames over a serial
' port. Form1_Load opens the saved COM port and calls Init, which reads the device's identity and
' serial number. Eroga then sends a dispense command built from that serial number and the amount,
' and Timer133 polls progress through Esamina133, which counts coins paid out. Every exchange goes
' through SendHeader, which leaves its result in the shared fields Risposta, RispostaAscii, RxByte
' and RxData for the caller to read straight away. Waits pump Windows messages, so clicks and
' timer ticks can run in the middle of an exchange.
Imports System.ComponentModel

Public Class Form1

#Region "Dichiarazioni"
    Private flagEvolution As Boolean
    ''' <summary>
    ''' Text frame whose checksum SendData computes, one character per byte.
    ''' </summary>
    Public Comando As String        'ex MyCommand
    ''' <summary>
    ''' Hex text of the last frame SendHeader built. Its length sets how many echoed bytes are
    ''' expected ahead of a reply.
    ''' </summary>
    Public MyCommand As String
    ''' <summary>
    ''' Hex text of every byte received in the last exchange, with the echo of the sent frame first,
    ''' or "" on timeout.
    ''' </summary>
    Public Risposta As String       'ex myrisp
    ''' <summary>
    ''' Data bytes of the last reply as characters, one per byte, so Length is the number of data
    ''' bytes.
    ''' </summary>
    Public RispostaAscii As String
    Public Ricezione As String
    Public MyHexSer4Dispense As String
    ''' <summary>
    ''' Bus address used for every command; Form1_Load sets it to "03", the only address Init fills
    ''' the labels for.
    ''' </summary>
    Public SlaveAddress As String
    Public MonetaCounter As String
    ''' <summary>
    ''' Serial-number bytes as hex, least significant byte first; Init sets them and Eroga puts them
    ''' in front of the amount.
    ''' </summary>
    Public MonetaHopper As String
    Public MyFileAppend As String
    ''' <summary>
    ''' Paid total from the previous status poll, used by Esamina133 to work out which coin just
    ''' went out.
    ''' </summary>
    Public ValorePagatoPrecedente As Integer
    Public RxByte() As Byte
    Public RxData() As Byte
    Public LastCounter As Long
    ''' <summary>
    ''' COM port number read from and written to Config.ini.
    ''' </summary>
    Public Porta As Short
    ''' <summary>
    ''' Set by Ferma for the length of its wait, so a Timer133 tick run during that wait stops the
    ''' timer instead of polling.
    ''' </summary>
    Public FermaTutto As Boolean
    ''' <summary>
    ''' True once a status poll reports nothing left to pay; Esamina133 uses it to re-enable the
    ''' controls.
    ''' </summary>
    Public HopperFermo As Boolean
    Public CanaleSelezionato As String
    Public PercorsoSelezionato As String
    Public FILE_CONFIG As String = Application.StartupPath + "\Config.ini"
#End Region

    ''' <summary>
    ''' F12 raises and F11 lowers opacity by 0.05, kept between 0.05 and 1 so the form never
    ''' vanishes entirely.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyData = Keys.F12 Then
            Me.Opacity = Me.Opacity + 0.05
        ElseIf e.KeyData = Keys.F11 Then
            Me.Opacity = Me.Opacity - 0.05
        End If
        If Me.Opacity <= 0.05 Then Me.Opacity = 0.05
        If Me.Opacity > 1 Then Me.Opacity = 1
    End Sub

    ''' <summary>
    ''' Clears the three coin counters and the paid total shown in euro.
    ''' </summary>
    Private Sub AzzeraContatori()
        MezzoEuroNum.Text = "0"
        UnEuroNum.Text = "0"
        DueEuroNum.Text = "0"
        mpagatebis.Text = "0,00"
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load
        Dim flagOK As Boolean

        ' Turns off the Windows Forms check that throws when a control is touched from another
        ' thread.
        Control.CheckForIllegalCrossThreadCalls = False

        AzzeraContatori()
        ValorePagatoPrecedente = 0
        InitGrafica()

        SlaveAddress = "03"
        GroupBoxSorter.Visible = False
        Call AbilitaDisabilitaBottoni(False)

        Me.Text = Me.Text + " v." + Application.ProductVersion

        Produttore.Text = "???"
        Modello.Text = "???"
        Articolo.Text = "???"
        Sw.Text = "???"
        Serie.Text = "???"

        Load_Config()
        ButtonStop.Visible = False
        MostraValoreInEuro()

        flagOK = False
        ' Each pass opens Porta and tries Init up to three times, 100 ms apart. If that fails, the
        ' port dialog is shown; OK repeats the pass and Cancel leaves the loop.
        While Not flagOK
            If ApriLaPorta(Porta) Then
                For myTentativo As Integer = 0 To 2
                    If Init(False) Then
                        flagOK = True
                        Exit For
                    End If
                    Call Aspetta(100)
                Next
                If Not flagOK Then
                    '-- se sono qui il deposito non e' stato trovato
                    MessageBox.Show("Hopper non trovato su " + "COM" & Porta)
                End If
            End If

            '--se sono qui la comunicazione col deposito e' fallita
            '-- allora lancio la schermata di configurazione della com disponibile
            If Not flagOK Then
                Dim myDialogResult As Windows.Forms.DialogResult = FormCom.ApriForm(Porta)
                If myDialogResult = Windows.Forms.DialogResult.OK Then
                Else
                    Exit While
                End If
            End If
        End While

        '-- alla fine del loop se non sono inizializzato esco
        If Not flagOK Then
            ' End stops the whole process, so the form never runs without a hopper that answered
            ' Init.
            MessageBox.Show("Hopper non trovato!")
            End
        End If

    End Sub

    Private Sub InitGrafica()
        Produttore.BackColor = Me.BackColor
        Modello.BackColor = Me.BackColor
        Articolo.BackColor = Me.BackColor
        Serie.BackColor = Me.BackColor
        Sw.BackColor = Me.BackColor

        Me.Opacity = 1
        Me.Visible = True

    End Sub

    ''' <summary>
    ''' Milliseconds in one day, the modulus used in every elapsed-time test.
    ''' </summary>
    Private Const MsPerDay As UInteger = 86400000

    Private Function Timer() As UInteger
        ' Milliseconds since midnight, 0 to 86,399,999: 10:00:01.250 gives 36,001,250. Waits
        ' take the time gone modulo MsPerDay, so one that spans midnight still ends.
        Return Now.Millisecond + (Now.Second * 1000) + (Now.Minute * 60000) + (Now.Hour * 60 * 60000)
    End Function

    ''' <summary>
    ''' Busy-waits for more than t_out ms while calling DoEvents. Timer ticks, clicks and other
    ''' handlers can therefore run before it returns.
    ''' </summary>
    Private Sub Aspetta(ByVal t_out As Integer)
        Dim ms_of_day As UInteger = Timer()

        Do


            System.Windows.Forms.Application.DoEvents()

            ' Example across midnight: start 86,399,900 and now 50 give (50 + 86,400,000 −
            ' 86,399,900) mod 86,400,000 = 150 ms.
            If ((Timer() + MsPerDay - ms_of_day) Mod MsPerDay > t_out) Then Exit Do
        Loop
    End Sub

    'usata solo per modificare il sorter path del discriminator
    Private Function Tx_CCTalk_Modify_Sorter_Path(sAddressHex As String, coin_pos As Byte, sorter_path As Byte, Optional ByVal numRetry As Integer = 10) As Boolean
        ' Sends coin_pos and sorter_path as one hex byte each and counts an acknowledgement as
        ' success. It retries up to numRetry times, 50 ms apart, and any exception ends the
        ' attempts with False.
        Try
            For i As Integer = 1 To numRetry

                Risposta = SendHeader(sAddressHex, "D2", HexConv(coin_pos, 2, False) + HexConv(sorter_path, 2, False), 500)
                If CheckAck(sAddressHex) Then
                    Return True
                End If
                Aspetta(50)
            Next
        Catch ex As Exception

        End Try
        Return False
    End Function


    ''' <summary>
    ''' Reads manufacturer, description, category and software in that order. Each needs a non-empty
    ''' reply, or the function returns False and leaves the labels as they were. The serial number
    ''' needs exactly three data bytes.
    ''' </summary>
    Private Function Init(flagInviaModifySorterPath As Boolean) As Boolean
        Dim productCode As String
        Dim equipDesc As String
        Dim category As String
        Dim software As String
        Dim MySerialNum As String
        Dim MyString As String

        ' With the port closed there is nothing to query, so initialization fails without sending
        ' anything.
        If Not (SerialPort1.IsOpen) Then
            Init = False
            Exit Function
        End If


        flagEvolution = False
        Dim txAddr As String = SlaveAddress

        productCode = ""
        equipDesc = ""
        category = ""
        software = ""
        MySerialNum = ""
        '*********************** Manufacturer id 
        Risposta = SendHeader(txAddr, "F6", "", 500)
        If Risposta <> "" Then
            productCode = RispostaAscii
        Else
            Return False
        End If

        '*********************** Equip desc 
        Risposta = SendHeader(txAddr, "F4", "", 500)
        If Risposta <> "" Then
            equipDesc = RispostaAscii
        Else
            Return False
        End If

        '*********************** Equip Category 
        Risposta = SendHeader(txAddr, "F5", "", 500)
        If Risposta <> "" Then
            category = RispostaAscii
        Else
            Return False
        End If

        '*********************** Software rev 
        Risposta = SendHeader(txAddr, "F1", "", 500)
        If Risposta <> "" Then
            software = RispostaAscii
        Else
            Return False
        End If
        '*********************** Serial number 
        Risposta = SendHeader(txAddr, "F2", "", 500)
        ' The three bytes come least significant first: 0x10, 0x27, 0x00 give 16 + 39·256 = 10000.
        If RispostaAscii.Length = 3 Then
            MySerialNum = CStr(RxData(0) + CInt(RxData(1)) * 256 + CInt(RxData(2)) * 256 * 256)
        Else
            Return False
        End If

        If txAddr = "03" Then
            Produttore.Text = productCode
            Modello.Text = equipDesc
            Articolo.Text = category
            Sw.Text = software
            Serie.Text = MySerialNum
            If MySerialNum <> "" Then
                ' For 10000, HexConv gives "002710" and the swap gives "102700", which is the byte
                ' order received.
                MyString = HexConv(MySerialNum, 6)
                'Hopper Serial Number in Hex string and inverted for Hopper command:
                MyHexSer4Dispense = Mid(MyString, 5, 2) + Mid(MyString, 3, 2) + Mid(MyString, 1, 2)
            End If
        End If


        If txAddr = "03" Then
            ' A description containing "ev" in any letter case marks the device as the Evolution
            ' model, which shows the sorter settings.
            If equipDesc.ToLower Like "*ev*" Then
                flagEvolution = True
                If flagInviaModifySorterPath Then
                    ' Channels 1, 2, 3 and 0 are written in that order, and the first failure
                    ' stops Init with False. For channel 1 a second write with path 1 is tried;
                    ' whether or not it succeeds, Init still returns False.
                    If Not Tx_CCTalk_Modify_Sorter_Path(txAddr, 1, Convert.ToByte(NumericUpDownSorterCh1.Value), 10) Then
                        Dim flagOk As Boolean = Tx_CCTalk_Modify_Sorter_Path(txAddr, 1, 1, 10)
                        If Not flagOk Then
                            MessageBox.Show("Errore separatore!")
                            Return False
                        Else
                            ' Red marks the value that failed. The ValueChanged handlers turn it
                            ' white again when the user edits it.
                            NumericUpDownSorterCh1.BackColor = Color.Red
                            MessageBox.Show("Errore impostazione separatore")
                            Return False
                        End If
                    End If

                    If Not Tx_CCTalk_Modify_Sorter_Path(txAddr, 2, Convert.ToByte(NumericUpDownSorterCh2.Value), 10) Then
                        NumericUpDownSorterCh2.BackColor = Color.Red
                        MessageBox.Show("Errore impostazione separatore")
                        Return False
                    End If

                    If Not Tx_CCTalk_Modify_Sorter_Path(txAddr, 3, Convert.ToByte(NumericUpDownSorterCh3.Value), 10) Then
                        NumericUpDownSorterCh3.BackColor = Color.Red
                        MessageBox.Show("Errore impostazione separatore")
                        Return False
                    End If

                    If Not Tx_CCTalk_Modify_Sorter_Path(txAddr, 0, Convert.ToByte(NumericUpDownSorterCh0.Value), 10) Then
                        NumericUpDownSorterCh0.BackColor = Color.Red
                        MessageBox.Show("Errore impostazione separatore")
                        Return False
                    End If
                End If
            End If
        End If
        ' Sorter settings are shown only for the Evolution model; the image and radio button
        ' follow the same flag.
        GroupBoxSorter.Visible = flagEvolution

        'assegnamento immagine hopper
        PictureBoxHopper.Image = IIf(flagEvolution, My.Resources.hopper_verde_evolution_midi, My.Resources.hopper_blu_discriminatore_midi)

        If flagEvolution Then
            RadioButtonEvo.Checked = True
        Else
            RadioButtonDsc.Checked = True
        End If


        Init = True
    End Function

    ''' <summary>
    ''' Builds the port name from the Porta field, which every caller also passes as Num. Config is
    ''' saved before opening, so the number is stored even when opening fails.
    ''' </summary>
    Private Function ApriLaPorta(ByVal Num As Short) As Boolean
        Dim MyErr As Exception

        If SerialPort1.IsOpen Then
            SerialPort1.Close()
        End If
        SerialPort1.PortName = "COM" & Porta
        ToolStripStatusLabelCom.Text = "COM" & Porta

        Try
            Save_Config()

            ApriLaPorta = True
            SerialPort1.Open()
            SerialPort1.RtsEnable = True
            ' Raises RTS and waits a second, then drops anything buffered so stray bytes from
            ' opening are not read as a reply.
            Call Aspetta(1000)
            SerialPort1.DiscardOutBuffer()
            SerialPort1.DiscardInBuffer()
        Catch MyErr
            MsgBox("Errore apertura porta seriale " & SerialPort1.PortName)
            ApriLaPorta = False
        End Try

    End Function

    ''' <summary>
    ''' Makes uppercase hex exactly MyLen digits long: it pads with zeros on the left or keeps only
    ''' the rightmost digits. Examples: (5, 4) gives "0005" and (300, 2) gives "2C". With Inverted,
    ''' the byte pairs are reversed, so (100, 4, True) gives "6400".
    ''' </summary>
    Private Function HexConv(ByVal Val As Long, ByVal MyLen As Short, _
    Optional ByVal Inverted As Boolean = False) As String
        Dim MyHex As String
        ' Genera una stringa Esadecimale a partire da un valore numerico
        MyHex = Hex(Val)
        If MyLen < 1 Then MyLen = 1
        While True
            If MyHex.Length < MyLen Then
                MyHex = "0" & MyHex
            ElseIf MyHex.Length > MyLen Then
                MyHex = Mid$(MyHex, MyHex.Length - (MyLen - 1))
            Else
                Exit While
            End If
        End While

        If Inverted Then
            Return InvertHexString(MyHex)
        Else
            Return MyHex
        End If


    End Function


    ''' <summary>
    ''' Reverses the order of two-digit pairs: "002710" becomes "102700". With an odd length, the
    ''' first digit is dropped.
    ''' </summary>
    Private Function InvertHexString(ByVal Hex As String) As String
        Dim I As Short
        Dim MyResult As String

        MyResult = ""

        For I = (Hex.Length - 2) To 0 Step -2
            MyResult = MyResult & Mid$(Hex, I + 1, 2)
        Next I
        Return MyResult

    End Function

    ''' <summary>
    ''' Appends one hex byte so that all bytes of the frame add up to a multiple of 256. Example:
    ''' "030001F6" sums to 250 and gets "06". A sum already at 0 mod 256 becomes 256 and yields
    ''' "00".
    ''' </summary>
    Private Function AddChkSum(ByVal MyStr As String) As String
        Dim CheckSum, Ind As Short
        Dim AddCharStr As Integer


        For Ind = 1 To MyStr.Length Step 2
            CheckSum = CheckSum + Val("&H" & Mid$(MyStr, Ind, 2))
        Next

        While True
            If CheckSum > 255 Then
                CheckSum = CheckSum - 256
            Else
                ' Questo 256 al posto di 255 deriva da una normativa che non
                '  modifichero per compatibilita'
                If CheckSum = 0 Then
                    CheckSum = 256
                End If
                Exit While
            End If
        End While

        AddCharStr = 256 - CheckSum
        AddChkSum = MyStr & HexConv(AddCharStr, 2)

    End Function


    ''' <summary>
    ''' Sends one frame and collects the reply. The frame is Dest, data length, source "01", Header,
    ''' Data and checksum. The echo of the sent bytes is expected before the reply.
    ''' </summary>
    Private Function SendHeader(ByVal Dest As String, _
    ByVal Header As String, Optional ByVal Data As String = "", _
    Optional ByVal MyRxTimeOut As Short = 500) As String

        Dim SendBuff() As Byte
        Dim MyVal As Byte
        Dim MyLen As Short
        Dim Ind, IndDest As Short
        Dim timex As UInteger
        Dim RxLen As Short
        Dim MyByte As String
        Dim RxIndex As Short
        Dim stringa As String

        Dim LenByte As Short
        Dim RxEnd As Short
        '------------------------

        If Not (SerialPort1.IsOpen) Then
            Return ""
        End If

Trasmetti:
        ' Data is hex text, so its length halved is the byte count, e.g. "A5" gives "01".
        MyCommand = Dest & HexConv(Data.Length / 2, 2) & "01" & _
            Header & Data

        MyCommand = AddChkSum(MyCommand)

        TxTerminal.Text = MyCommand

        RxAscii.Text = ""

        MyLen = MyCommand.Length
        SendBuff = New Byte(0) {}
        IndDest = 0
        ' Turns each pair of hex digits into one byte; "030001F606" becomes five bytes.
        For Ind = 1 To MyLen Step 2
            MyVal = CByte("&H" & Mid$(MyCommand, Ind, 2))
            ReDim Preserve SendBuff(IndDest)
            SendBuff(IndDest) = MyVal
            IndDest += 1
        Next

        ' Discards leftovers from an earlier exchange so the echo and reply start at index 0.
        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()

        stringa = ""
        RxLen = 0
        RxEnd = 0
        ' Number of bytes in the sent frame, which is also the length of the echo.
        LenByte = MyCommand.Length / 2

        ReDim RxByte(0)
        ReDim RxData(0)
        RxByte(0) = 0
        RxData(0) = 0
        RispostaAscii = ""

        SerialPort1.Write(SendBuff, 0, SendBuff.Length)


        timex = Timer()

        ' Reads one byte per pass and keeps RxByte one slot larger than the count so the next byte
        ' has room.
        While True
            System.Windows.Forms.Application.DoEvents()
            If (SerialPort1.BytesToRead > 0) Then
                Try

                    RxByte(RxLen) = SerialPort1.ReadByte()
                    MyByte = HexConv(RxByte(RxLen), 2)
                    stringa = stringa & MyByte
                    RxLen = RxLen + 1

                    ReDim Preserve RxByte(RxLen)

                    ' The reply's second byte, its data length, sits right after the echo and the
                    ' reply's address byte. The full length is echo + 5 + data length; with a
                    ' 5-byte echo and 3 data bytes, RxEnd is 13.
                    If RxLen = (MyCommand.Length / 2) + 2 Then
                        RxEnd = RxByte(RxLen - 1) + 5 + (LenByte)
                        ReDim RxData(RxByte(RxLen - 1) - 1)
                    End If

                    If RxEnd > 0 Then
                        If RxLen >= RxEnd Then Exit While
                    End If


                Catch MyErr As Exception
                    SerialPort1.DiscardInBuffer()
                    Exit While
                End Try

            End If

            ' On timeout the returned text is cleared, so callers test for "" to detect no answer.
            If (Timer() + MsPerDay - timex) Mod MsPerDay > MyRxTimeOut Then
                stringa = ""
                ReDim RxData(0)
                Exit While
            End If

        End While


        ' Shows only the reply part by skipping the hex of the echoed command.
        RxTerminal.Text = Mid$(stringa, Len(MyCommand) + 1)

        Try
            RxIndex = 0
            ' Data bytes lie between the reply header and its checksum: with LenByte 5 and RxEnd
            ' 13, these are indices 9 to 11.
            For Ind = LenByte + 4 To RxEnd - 2
                RxData(RxIndex) = RxByte(Ind)
                RxIndex += 1
                RispostaAscii = RispostaAscii & Chr(RxByte(Ind))
                RxAscii.Text = RispostaAscii
            Next
        Catch
            ' An index error while copying the reply rebuilds and resends the whole frame from
            ' Trasmetti. A timeout before the reply's length byte leaves RxEnd at 0 (it is reset
            ' for each frame sent), so the loop does not run and the empty string is returned.
            GoTo Trasmetti
        End Try


        ' Returns the hex of echo and reply together, the text CheckAck and Esamina133 search.
        SendHeader = stringa

        ' Short pause after each exchange before the next frame can be sent.
        Aspetta(30)

    End Function


    ''' <summary>
    ''' Appends to Comando the character that makes all character codes add up to a multiple of 256.
    ''' For "AB", 65 + 66 = 131 and Chr(125) is added; a sum already at a multiple of 256 adds
    ''' Chr(0).
    ''' </summary>
    Private Sub SendData()

        Dim I As Short
        Dim CheckSum As Short
        Dim AddCharStr As Short

        '--Calcolo check sum.
        For I = 1 To Len(Comando)
            CheckSum = CheckSum + Asc(Mid$(Comando, I, 1))
        Next

        While True
            If CheckSum > 255 Then
                CheckSum = CheckSum - 256
            Else
                '\---- Dimmi solo perche' non hai considerato 0 come risposta:
                AddCharStr = 256 - CheckSum
                ' Questo 256 al posto di 255 deriva da una normativa che non
                '  modifichero per compatibilita'
                If AddCharStr = 256 Then
                    AddCharStr = 0
                End If
                Exit While
            End If
        End While

        ' Nuovo check sum aggiunto al comando da inviare.
        Comando = Comando & Chr(AddCharStr)

    End Sub

    ''' <summary>
    ''' Gives an 8-character binary string, most significant bit first: 5 gives "00000101". Any
    ''' value of 255 or more gives "11111111".
    ''' </summary>
    Public Function bin(ByVal dec As Integer) As String
        Dim k, i As Integer
        k = 8
        bin = ""
        For i = k To 1 Step -1
            If dec >= 2 ^ (i - 1) Then
                bin = bin & "1"
                dec = dec - 2 ^ (i - 1)
            Else
                bin = bin & "0"
            End If
        Next
    End Function

    ''' <summary>
    ''' Reads the string right to left, so X(1) holds the lowest bit: "101" gives 5. Each character
    ''' is converted to a number, and only 1 sets a bit.
    ''' </summary>
    Public Function BinToDec(ByVal bin As String) As Integer
        Dim X(), I, L, K As Integer
        BinToDec = 0
        L = Len(bin)
        ReDim X(L)
        For I = L To 1 Step -1
            K = Mid$(bin, I, 1)

            If K = 1 Then
                X(L - I + 1) = 1

            Else
                X(L - I + 1) = 0
            End If
        Next
        For I = 1 To L
            If X(I) = 1 Then
                BinToDec = BinToDec + 2 ^ (I - 1)
            End If
        Next
    End Function

    Private Sub Form1_Closed(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles MyBase.Closed
        End
    End Sub

    ''' <summary>
    ''' Builds the same frame as SendHeader, with fields in the order Slave, length, Master, Header
    ''' and Data, and returns it as one character per byte. Slave "03", Master "01" and Header "F6"
    ''' give the bytes 03 00 01 F6 06.
    ''' </summary>
    Private Function HEXtoCCT(ByVal Master As String, _
    ByVal Slave As String, ByVal Header As String, _
    Optional ByVal Data As String = "")
        Dim Ris, DataLen As String
        Dim I As Short, AddCharStr As Short
        Dim STR1 As String

        DataLen = "00" & Hex(Len(Data) / 2)
        DataLen = Mid$(DataLen, Len(DataLen) - 1)
        Ris = Slave & DataLen & Master & Header & Data
        '---- Calcolo check sum.
        AddCharStr = 0
        For I = 1 To Len(Ris) Step 2
            AddCharStr = AddCharStr + Val("&h" & Mid$(Ris, I, 2))
        Next
        '\---- Correzione check sum.
        While True
            If AddCharStr > 255 Then
                AddCharStr = AddCharStr - 256
            Else
                AddCharStr = 256 - AddCharStr
                If AddCharStr = 256 Then
                    AddCharStr = 0
                End If
                Exit While
            End If
        End While

        STR1 = "00" & Hex(AddCharStr)
        '---- Nuovo check sum aggiunto al comando da inviare.
        STR1 = Mid$(STR1, Len(STR1) - 1)
        Ris = Ris & STR1
        STR1 = ""
        For I = 1 To Len(Ris) - 1 Step 2
            STR1 = STR1 & Chr(Val("&h" & Mid$(Ris, I, 2)))
        Next I

        Return STR1

    End Function

    Private Sub Resetta()
        Risposta = SendHeader(SlaveAddress, "01", "", 500)
    End Sub

    Private Sub Abilita()
        Risposta = SendHeader(SlaveAddress, "A4", "A5", 500)
    End Sub

    ''' <summary>
    ''' Disables polling and sends the stop header. It waits 200 ms with FermaTutto set, then
    ''' re-enables the controls.
    ''' </summary>
    Private Sub Ferma()
        Timer133.Enabled = False
        FermaTutto = True
        Risposta = SendHeader(SlaveAddress, "84", "", 500)
        Call Aspetta(200)
        FermaTutto = False
        Call AbilitaDisabilitaBottoni(False)
    End Sub

    ''' <summary>
    ''' Rounds the requested cents down to a multiple of 50, e.g. 275 gives 250, and writes that
    ''' back to the control. It then sends the serial bytes followed by the amount as two bytes,
    ''' least significant first: 250 becomes "FA00".
    ''' </summary>
    Private Sub Eroga()
        Dim Importo As Integer
        Dim I As Integer
        Dim DaErogare As Integer

        AbilitaDisabilitaBottoni(True)

CMD1:
        Importo = Convert.ToInt32(NumericUpDown1.Value)
        I = Importo
        I = I \ 50

        I = I * 50
        NumericUpDown1.Value = I

        DaErogare = I

        Application.DoEvents()

        '86 = 134 Dispense hopper con tipi pagament multipli
        'First byte after length and header,specifica, hopper whe n more hoopers are present(it can be written 00)
        'second byte after caommand header # number of coins to dispense excluded errors
        'ex 02,a6,00 , 00,32, 50 orig hex:07 09 82 , moneta1 valore 1, moneta 2 num 50 b0

        'reply:
        'no error, oka,02,01,00,00,00,00,5f

        Risposta = SendHeader(SlaveAddress, "86", MyHexSer4Dispense + HexConv(DaErogare, 4, True))

        Call Aspetta(100)

        ' If acknowledged, the status fields and the previous paid total are reset, since the
        ' hopper starts counting again, and Timer133 begins polling.
        If CheckAck(SlaveAddress) Then
            Mdapagare.Text = ""
            Mpagate.Text = ""
            Mrimaste.Text = ""
            ValorePagatoPrecedente = 0
            HopperFermo = False
            Timer133.Enabled = True      ' Attiva il Refresh automatico gestito dal timer
        Else

            ' If refused, an amount under 200 is followed by one status read. A larger amount
            ' stops, re-initializes, resets, enables and starts again from CMD1 with the current
            ' value, until a dispense is acknowledged.
            If DaErogare < 200 Then
                Risposta = SendHeader(SlaveAddress, "85", "", 500)
                Esamina133(Risposta)
            Else
                Call Ferma()
                Call Init(True)
                Call Resetta()
                Call Abilita()
                GoTo CMD1
            End If

        End If

    End Sub

    ''' <summary>
    ''' Re-runs Init with sorter writes before each dispense, so current sorter values and serial
    ''' number are used; on failure nothing is sent.
    ''' </summary>
    Private Sub TotalDispense_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles TotalDispense.Click

        If Not Init(True) Then
            Exit Sub
        End If
        Call AzzeraContatori()

        Abilita()


        Call Eroga()

    End Sub

    ''' <summary>
    ''' Needs exactly seven data bytes; anything else clears the status fields. Hex digits from
    ''' position 19 are the first data byte, because the polled frame's echo takes ten digits and
    ''' the reply header eight.
    ''' </summary>
    Private Sub Esamina133(ByVal MyRisp As String)

        If RispostaAscii.Length <> 7 Then
            Work.Text = ""
            Mdapagare.Text = ""
            Mpagate.Text = ""
            Mrimaste.Text = ""
            Exit Sub
        End If


        Work.Text = Val("&H" & Mid$(MyRisp, 19, 2))

        ' The counts are two bytes, least significant first: digits "2C01" give 44 + 256 = 300.
        Mdapagare.Text = Val("&H" & Mid$(MyRisp, 21, 2)) + 256 * Val("&H" & Mid$(MyRisp, 23, 2))
        Mpagate.Text = Val("&H" & Mid$(MyRisp, 25, 2)) + 256 * Val("&H" & Mid$(MyRisp, 27, 2))
        Mrimaste.Text = Val("&H" & Mid$(MyRisp, 29, 2)) + 256 * Val("&H" & Mid$(MyRisp, 31, 2))

        ' Zero left to pay ends polling and, at the end, unlocks the controls.
        If Mdapagare.Text = "0" Then
            Timer133.Enabled = False
            HopperFermo = True
        Else
            HopperFermo = False
        End If

        If IsNumeric(Mpagate.Text) And Mpagate.Text <> "" Then
            ' A rise of 50, 100 or 200 cents since the last poll counts one coin of that size;
            ' other rises change no counter.
            MonetaCounter = CInt(Mpagate.Text) - ValorePagatoPrecedente
            If MonetaCounter = "50" Then
                MonetaPagataCounter.Image = MezzoEuro.Image
                MezzoEuroNum.Text = CInt(MezzoEuroNum.Text) + 1
            ElseIf MonetaCounter = "100" Then
                MonetaPagataCounter.Image = UnEuro.Image
                UnEuroNum.Text = CInt(UnEuroNum.Text) + 1
            ElseIf MonetaCounter = "200" Then
                MonetaPagataCounter.Image = DueEuro.Image
                DueEuroNum.Text = CInt(DueEuroNum.Text) + 1
            End If

            ' ValorePagatoPrecedente is set to 0 in Form1_Load and when a dispense is accepted,
            ' since the hopper's paid count starts again then.
            ValorePagatoPrecedente = Mpagate.Text

            ' Total in euro from the counters: three 50-cent and one 1-euro coin give 2,5, shown
            ' as "2,50". The check expects a comma as decimal separator.
            mpagatebis.Text = "" & _
            (CDbl(MezzoEuroNum.Text) * 0.5) + CInt(UnEuroNum.Text) + (CInt(DueEuroNum.Text) * 2)

            If mpagatebis.Text Like "*,*" Then
                mpagatebis.Text += "0"
            Else
                mpagatebis.Text += ",00"
            End If

        End If

        AbilitaDisabilitaBottoni(Not HopperFermo)

    End Sub

    'Scopo di questa funzione è determinare il tipo di risposta :
    Private Function CheckAck(ByVal SlaveAdd As String) As Boolean
        ' An acknowledgement is the frame to address 01 with no data and header 0 from SlaveAdd.
        ' For "03" the reply must end in "01000300FC". The second pattern accepts the same frame
        ' carrying one data byte and any checksum.
        If (Risposta Like ("*" & AddChkSum("0100" & SlaveAdd & "00"))) Then
            CheckAck = True
        ElseIf (Risposta Like ("*0101" & SlaveAdd & "00" & "????")) Then
            '***** Queste due righe andrebbero poste AL DI FUORI della funzione
            '      come my variabili .
            '      Nel terzo blocco NACK preso per valido perchè devo comunque
            '      sperimentare
            CheckAck = True
        Else
            CheckAck = False
        End If
    End Function

    ''' <summary>
    ''' Each tick polls status and lets Esamina133 update the counts and stop the timer when done.
    ''' </summary>
    Private Sub Timer133_Tick(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles Timer133.Tick
        'Questa routine può essere oggetto di ampliamento per gestire uscite linee I/O
        If FermaTutto Then
            Timer133.Enabled = False
            Exit Sub
        End If
        Risposta = SendHeader(SlaveAddress, "85", "", 500)
        Esamina133(Risposta)
    End Sub

    ''' <summary>
    ''' Only shows Testo in a message box; colore is not used.
    ''' </summary>
    Private Sub Status_Bar(ByVal colore As Integer, _
    ByRef Testo As String)
        MsgBox(Testo)
    End Sub

    ''' <summary>
    ''' Collects echo and reply for the frame in MyCommand using the same length rule as SendHeader,
    ''' but writes into the existing RxByte. Data bytes go to RxData, while RispostaAscii covers
    ''' every byte in RxByte, echo included.
    ''' </summary>
    Private Function GestisciRicezioneSeriale(Optional ByVal MyRxTimeOut As Short = 500) As String
        Dim MyChar As String
        Dim RxLen As Short
        Dim RxEnd As Short
        Dim stringa As String
        Dim timex As UInteger
        Dim RxIndex As Short
        Dim LenByte As Byte
        Dim Ind As Short

        timex = Timer()
        stringa = ""
        While True
            Application.DoEvents()

            If (SerialPort1.BytesToRead > 0) Then
                Try
                    While (SerialPort1.BytesToRead)

                        RxByte(RxLen) = SerialPort1.ReadByte()
                        MyChar = HexConv(RxByte(RxLen), 2)

                        stringa = stringa & MyChar


                        RxLen = RxLen + 1

                        ReDim Preserve RxByte(RxLen)

                        If RxLen = (MyCommand.Length / 2) + 2 Then
                            LenByte = RxByte(RxLen - 1)
                            RxEnd = RxByte(RxLen - 1) + 5 + (MyCommand.Length / 2)
                            ReDim RxData(RxByte(RxLen - 1) - 1)
                        End If
                    End While

                    If RxEnd <> 0 Then
                        If RxLen >= RxEnd Then Exit While
                    End If


                Catch ex As Exception
                    SerialPort1.DiscardInBuffer()
                    ReDim RxData(0)
                    Return ""
                End Try

            End If


            If (Timer() + MsPerDay - timex) Mod MsPerDay > MyRxTimeOut Then
                stringa = ""
                ReDim RxData(0)
                Exit While
            End If
        End While

        RispostaAscii = ""

        Try
            RxIndex = -1
            If LenByte > 0 Then
                ' One-based Ind from echo + 5 reads zero-based RxByte(Ind − 1), the first data
                ' byte after the four header bytes.
                For Ind = (MyCommand.Length / 2) + 5 To (MyCommand.Length / 2) + 5 + LenByte - 1
                    RxIndex = RxIndex + 1
                    ReDim Preserve RxData(RxIndex)
                    RxData(RxIndex) = RxByte(Ind - 1)
                Next
            Else
                ReDim RxData(0)
                RxData(0) = 0
                RispostaAscii = ""
            End If
        Catch
        End Try
        '-----------------------------------------------------------------
        If LenByte > 0 Then
            Try
                For Ind = 0 To RxByte.Length - 1
                    RispostaAscii = RispostaAscii & Chr(RxByte(Ind))
                Next
            Catch ex As Exception
                RispostaAscii = ""
            End Try
        Else
            RispostaAscii = ""
        End If

        If MyCommand <> "" Then
            TxTerminal.Text = Mid$(stringa, Len(MyCommand) + 1)
        Else
            TxTerminal.Text = ""
        End If

        If stringa <> "" Then
            RxTerminal.Text = Mid$(stringa, Len(MyCommand) + 1)
        Else
            RxTerminal.Text = ""
        End If


        RxAscii.Text = RispostaAscii

        Call Aspetta(30)

        Return stringa
    End Function

    ''' <summary>
    ''' Choosing the other model by hand swaps the picture and shows or hides the sorter settings
    ''' without asking the device.
    ''' </summary>
    Private Sub RadioButtonDsc_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonDsc.CheckedChanged
        flagEvolution = False
        GroupBoxSorter.Visible = flagEvolution
        PictureBoxHopper.Image = IIf(flagEvolution, My.Resources.hopper_verde_evolution_midi, My.Resources.hopper_blu_discriminatore_midi)
    End Sub

    Private Sub RadioButtonEvo_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonEvo.CheckedChanged
        flagEvolution = True
        GroupBoxSorter.Visible = flagEvolution
        PictureBoxHopper.Image = IIf(flagEvolution, My.Resources.hopper_verde_evolution_midi, My.Resources.hopper_blu_discriminatore_midi)
    End Sub


    Private Sub NumericUpDownSorterCh1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownSorterCh1.ValueChanged
        NumericUpDownSorterCh1.BackColor = Color.White
    End Sub

    Private Sub NumericUpDownSorterCh2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownSorterCh2.ValueChanged
        NumericUpDownSorterCh2.BackColor = Color.White
    End Sub

    Private Sub NumericUpDownSorterCh3_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownSorterCh3.ValueChanged
        NumericUpDownSorterCh3.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Sends header "FF" with data "03" between two 200 ms pauses.
    ''' </summary>
    Private Sub ConfermaInFlash()
        Call Aspetta(200)
        Risposta = SendHeader(SlaveAddress, "FF", "03", 500)
        Call Aspetta(200)

    End Sub

    ''' <summary>
    ''' Clicking the picture toggles between the two model radio buttons.
    ''' </summary>
    Private Sub PictureBoxHopper_Click(sender As Object, e As EventArgs) Handles PictureBoxHopper.Click

        If RadioButtonDsc.Checked Then
            RadioButtonEvo.Checked = True
        Else
            RadioButtonDsc.Checked = True
        End If
    End Sub

    Private Sub NumericUpDownSorterCh0_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownSorterCh0.ValueChanged
        NumericUpDownSorterCh0.BackColor = Color.White
    End Sub

    Private Sub ChiudiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChiudiToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the port dialog and reopens Porta, ignoring errors; the device is not queried again
    ''' here.
    ''' </summary>
    Private Sub PortaSerialeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PortaSerialeToolStripMenuItem.Click
        On Error Resume Next
        FormCom.ApriForm(Porta)

        ApriLaPorta(Porta)

    End Sub

    ''' <summary>
    ''' Reads the "com" key from section "Seriale", defaulting to 1. Any exception gives False and
    ''' leaves Porta unchanged.
    ''' </summary>
    Public Function Load_Config() As Boolean
        Try
            Dim myIniFile As cIniFiles
            '-------------------------
            myIniFile = New cIniFiles(FILE_CONFIG)

            Porta = myIniFile.GetInteger("Seriale", "com", 1)

            Return True
        Catch MyErr As Exception
        End Try
        Return False
    End Function


    ''' <summary>
    ''' Writes Porta to the same key Load_Config reads.
    ''' </summary>
    Public Function Save_Config() As Boolean
        Try
            Dim myIniFile As cIniFiles
            '-------------------------
            myIniFile = New cIniFiles(FILE_CONFIG)

            myIniFile.WriteInteger("Seriale", "com", Porta)

            Return True
        Catch MyErr As Exception
        End Try
        Return False
    End Function


    Private Sub ToolStripStatusLabelCom_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabelCom.Click

    End Sub

    ''' <summary>
    ''' NumericUpDown1 holds cents: 250 is shown as "2,50 Euro", and 300 as "3,00 Euro".
    ''' </summary>
    Private Sub MostraValoreInEuro()
        InEuro.Text = CSng(CInt(NumericUpDown1.Value) / 100)
        If InEuro.Text Like "*,*" Then
            InEuro.Text += "0"
        Else
            InEuro.Text += ",00"
        End If
        InEuro.Text += " Euro"
    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        MostraValoreInEuro()
    End Sub

    Private Sub ButtonStop_Click(sender As Object, e As EventArgs) Handles ButtonStop.Click
        Call Ferma()
    End Sub

    'questo abilita/disabilità tutti i bottoni che consentono
    'di inviare comandi all'hopper in modalitàè
    Private Sub AbilitaDisabilitaBottoni(flagRunning As Boolean)
        NumericUpDown1.Enabled = Not flagRunning
        TotalDispense.Enabled = Not flagRunning
        ButtonStop.Visible = flagRunning
        PictureBoxHopper.Enabled = Not flagRunning
        GroupBoxSorter.Enabled = Not flagRunning
        MonetaPagataCounter.Visible = flagRunning
        If Not flagRunning Then MonetaPagataCounter.Image = Nothing
        PanelQualeHopper.Enabled = Not flagRunning
    End Sub

    ''' <summary>
    ''' Sends the stop command when the form closes; any error is ignored so closing goes ahead.
    ''' </summary>
    Private Sub Form1_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        Try
            Call Ferma()
        Catch ex As Exception

        End Try
    End Sub
End Class
