<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.HeaderBox = New System.Windows.Forms.GroupBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.RxTerminal = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RxAscii = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxTerminal = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.FotoBox = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.InEuro = New System.Windows.Forms.Label()
        Me.GroupBoxSorter = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NumericUpDownSorterCh0 = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LabelCh1 = New System.Windows.Forms.Label()
        Me.NumericUpDownSorterCh3 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownSorterCh2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownSorterCh1 = New System.Windows.Forms.NumericUpDown()
        Me.ButtonStop = New System.Windows.Forms.Button()
        Me.TotalDispense = New System.Windows.Forms.Button()
        Me.mpagatebis = New System.Windows.Forms.Label()
        Me.MezzoEuroNum = New System.Windows.Forms.Label()
        Me.UnEuroNum = New System.Windows.Forms.Label()
        Me.DueEuroNum = New System.Windows.Forms.Label()
        Me.MezzoEuro = New System.Windows.Forms.PictureBox()
        Me.UnEuro = New System.Windows.Forms.PictureBox()
        Me.DueEuro = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MonetaPagataCounter = New System.Windows.Forms.PictureBox()
        Me.CommandView = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Mrimaste = New System.Windows.Forms.Label()
        Me.Mdapagare = New System.Windows.Forms.Label()
        Me.Work = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Mpagate = New System.Windows.Forms.Label()
        Me.InitBox = New System.Windows.Forms.GroupBox()
        Me.Serie = New System.Windows.Forms.Label()
        Me.Modello = New System.Windows.Forms.Label()
        Me.Produttore = New System.Windows.Forms.Label()
        Me.Articolo = New System.Windows.Forms.Label()
        Me.Sw = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChiudiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpzioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PortaSerialeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer133 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabelCom = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PictureBoxHopper = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PanelQualeHopper = New System.Windows.Forms.Panel()
        Me.RadioButtonDsc = New System.Windows.Forms.RadioButton()
        Me.RadioButtonEvo = New System.Windows.Forms.RadioButton()
        Me.HeaderBox.SuspendLayout()
        Me.FotoBox.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxSorter.SuspendLayout()
        CType(Me.NumericUpDownSorterCh0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSorterCh3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSorterCh2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSorterCh1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MezzoEuro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnEuro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DueEuro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MonetaPagataCounter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CommandView.SuspendLayout()
        Me.InitBox.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBoxHopper, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelQualeHopper.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderBox
        '
        Me.HeaderBox.Controls.Add(Me.ProgressBar1)
        Me.HeaderBox.Controls.Add(Me.RxTerminal)
        Me.HeaderBox.Controls.Add(Me.Label8)
        Me.HeaderBox.Controls.Add(Me.RxAscii)
        Me.HeaderBox.Controls.Add(Me.Label11)
        Me.HeaderBox.Controls.Add(Me.TxTerminal)
        Me.HeaderBox.Controls.Add(Me.Label10)
        Me.HeaderBox.Location = New System.Drawing.Point(10, 362)
        Me.HeaderBox.Name = "HeaderBox"
        Me.HeaderBox.Size = New System.Drawing.Size(560, 90)
        Me.HeaderBox.TabIndex = 761
        Me.HeaderBox.TabStop = False
        Me.HeaderBox.Text = "ccTalk"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ProgressBar1.Location = New System.Drawing.Point(17, 126)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(521, 19)
        Me.ProgressBar1.TabIndex = 9
        '
        'RxTerminal
        '
        Me.RxTerminal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.RxTerminal.ForeColor = System.Drawing.Color.Blue
        Me.RxTerminal.Location = New System.Drawing.Point(65, 50)
        Me.RxTerminal.Name = "RxTerminal"
        Me.RxTerminal.Size = New System.Drawing.Size(473, 29)
        Me.RxTerminal.TabIndex = 5
        Me.RxTerminal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(10, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "RxAscii"
        '
        'RxAscii
        '
        Me.RxAscii.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.RxAscii.ForeColor = System.Drawing.Color.Blue
        Me.RxAscii.Location = New System.Drawing.Point(65, 91)
        Me.RxAscii.Name = "RxAscii"
        Me.RxAscii.Size = New System.Drawing.Size(473, 29)
        Me.RxAscii.TabIndex = 9
        Me.RxAscii.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(21, 61)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Rx"
        '
        'TxTerminal
        '
        Me.TxTerminal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.TxTerminal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxTerminal.Location = New System.Drawing.Point(65, 15)
        Me.TxTerminal.Name = "TxTerminal"
        Me.TxTerminal.Size = New System.Drawing.Size(473, 29)
        Me.TxTerminal.TabIndex = 6
        Me.TxTerminal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(21, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Tx"
        '
        'FotoBox
        '
        Me.FotoBox.Controls.Add(Me.GroupBox1)
        Me.FotoBox.Controls.Add(Me.GroupBoxSorter)
        Me.FotoBox.Controls.Add(Me.ButtonStop)
        Me.FotoBox.Controls.Add(Me.TotalDispense)
        Me.FotoBox.Controls.Add(Me.mpagatebis)
        Me.FotoBox.Controls.Add(Me.MezzoEuroNum)
        Me.FotoBox.Controls.Add(Me.UnEuroNum)
        Me.FotoBox.Controls.Add(Me.DueEuroNum)
        Me.FotoBox.Controls.Add(Me.MezzoEuro)
        Me.FotoBox.Controls.Add(Me.UnEuro)
        Me.FotoBox.Controls.Add(Me.DueEuro)
        Me.FotoBox.Controls.Add(Me.Label4)
        Me.FotoBox.Location = New System.Drawing.Point(10, 97)
        Me.FotoBox.Name = "FotoBox"
        Me.FotoBox.Size = New System.Drawing.Size(560, 259)
        Me.FotoBox.TabIndex = 760
        Me.FotoBox.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.InEuro)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 156)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(146, 92)
        Me.GroupBox1.TabIndex = 765
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Importo da erogare"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDown1.Location = New System.Drawing.Point(11, 32)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(121, 31)
        Me.NumericUpDown1.TabIndex = 764
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {750, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(38, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Valore in cents"
        '
        'InEuro
        '
        Me.InEuro.BackColor = System.Drawing.Color.Gray
        Me.InEuro.ForeColor = System.Drawing.Color.White
        Me.InEuro.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.InEuro.Location = New System.Drawing.Point(36, 64)
        Me.InEuro.Name = "InEuro"
        Me.InEuro.Size = New System.Drawing.Size(79, 23)
        Me.InEuro.TabIndex = 9
        Me.InEuro.Text = "Euro"
        Me.InEuro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxSorter
        '
        Me.GroupBoxSorter.BackColor = System.Drawing.Color.DarkGray
        Me.GroupBoxSorter.Controls.Add(Me.Label17)
        Me.GroupBoxSorter.Controls.Add(Me.NumericUpDownSorterCh0)
        Me.GroupBoxSorter.Controls.Add(Me.Label9)
        Me.GroupBoxSorter.Controls.Add(Me.Label7)
        Me.GroupBoxSorter.Controls.Add(Me.Label6)
        Me.GroupBoxSorter.Controls.Add(Me.LabelCh1)
        Me.GroupBoxSorter.Controls.Add(Me.NumericUpDownSorterCh3)
        Me.GroupBoxSorter.Controls.Add(Me.NumericUpDownSorterCh2)
        Me.GroupBoxSorter.Controls.Add(Me.NumericUpDownSorterCh1)
        Me.GroupBoxSorter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBoxSorter.Location = New System.Drawing.Point(13, 12)
        Me.GroupBoxSorter.Name = "GroupBoxSorter"
        Me.GroupBoxSorter.Size = New System.Drawing.Size(146, 138)
        Me.GroupBoxSorter.TabIndex = 764
        Me.GroupBoxSorter.TabStop = False
        Me.GroupBoxSorter.Text = "Separatore"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Maroon
        Me.Label17.Location = New System.Drawing.Point(12, 113)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 13)
        Me.Label17.TabIndex = 768
        Me.Label17.Text = "SCARTI"
        '
        'NumericUpDownSorterCh0
        '
        Me.NumericUpDownSorterCh0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownSorterCh0.Location = New System.Drawing.Point(73, 109)
        Me.NumericUpDownSorterCh0.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownSorterCh0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownSorterCh0.Name = "NumericUpDownSorterCh0"
        Me.NumericUpDownSorterCh0.Size = New System.Drawing.Size(59, 22)
        Me.NumericUpDownSorterCh0.TabIndex = 767
        Me.NumericUpDownSorterCh0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownSorterCh0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(71, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 766
        Me.Label9.Text = "Direzione"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "50c EURO"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "1 EURO"
        '
        'LabelCh1
        '
        Me.LabelCh1.AutoSize = True
        Me.LabelCh1.Location = New System.Drawing.Point(12, 33)
        Me.LabelCh1.Name = "LabelCh1"
        Me.LabelCh1.Size = New System.Drawing.Size(47, 13)
        Me.LabelCh1.TabIndex = 3
        Me.LabelCh1.Text = "2 EURO"
        '
        'NumericUpDownSorterCh3
        '
        Me.NumericUpDownSorterCh3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownSorterCh3.Location = New System.Drawing.Point(73, 81)
        Me.NumericUpDownSorterCh3.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownSorterCh3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownSorterCh3.Name = "NumericUpDownSorterCh3"
        Me.NumericUpDownSorterCh3.Size = New System.Drawing.Size(59, 22)
        Me.NumericUpDownSorterCh3.TabIndex = 2
        Me.NumericUpDownSorterCh3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownSorterCh3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDownSorterCh2
        '
        Me.NumericUpDownSorterCh2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownSorterCh2.Location = New System.Drawing.Point(73, 55)
        Me.NumericUpDownSorterCh2.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownSorterCh2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownSorterCh2.Name = "NumericUpDownSorterCh2"
        Me.NumericUpDownSorterCh2.Size = New System.Drawing.Size(59, 22)
        Me.NumericUpDownSorterCh2.TabIndex = 1
        Me.NumericUpDownSorterCh2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownSorterCh2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDownSorterCh1
        '
        Me.NumericUpDownSorterCh1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownSorterCh1.Location = New System.Drawing.Point(73, 29)
        Me.NumericUpDownSorterCh1.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownSorterCh1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownSorterCh1.Name = "NumericUpDownSorterCh1"
        Me.NumericUpDownSorterCh1.Size = New System.Drawing.Size(59, 22)
        Me.NumericUpDownSorterCh1.TabIndex = 0
        Me.NumericUpDownSorterCh1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownSorterCh1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ButtonStop
        '
        Me.ButtonStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStop.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonStop.Location = New System.Drawing.Point(432, 222)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(106, 26)
        Me.ButtonStop.TabIndex = 765
        Me.ButtonStop.Text = "STOP"
        Me.ButtonStop.UseVisualStyleBackColor = True
        '
        'TotalDispense
        '
        Me.TotalDispense.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalDispense.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TotalDispense.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TotalDispense.Location = New System.Drawing.Point(177, 129)
        Me.TotalDispense.Name = "TotalDispense"
        Me.TotalDispense.Size = New System.Drawing.Size(361, 92)
        Me.TotalDispense.TabIndex = 6
        Me.TotalDispense.Text = "START EROGAZIONE"
        Me.TotalDispense.UseVisualStyleBackColor = True
        '
        'mpagatebis
        '
        Me.mpagatebis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mpagatebis.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold)
        Me.mpagatebis.ForeColor = System.Drawing.Color.Yellow
        Me.mpagatebis.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.mpagatebis.Location = New System.Drawing.Point(410, 71)
        Me.mpagatebis.Name = "mpagatebis"
        Me.mpagatebis.Size = New System.Drawing.Size(144, 37)
        Me.mpagatebis.TabIndex = 39
        Me.mpagatebis.Text = "000,00"
        Me.mpagatebis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MezzoEuroNum
        '
        Me.MezzoEuroNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MezzoEuroNum.ForeColor = System.Drawing.Color.Yellow
        Me.MezzoEuroNum.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MezzoEuroNum.Location = New System.Drawing.Point(337, 73)
        Me.MezzoEuroNum.Name = "MezzoEuroNum"
        Me.MezzoEuroNum.Size = New System.Drawing.Size(66, 37)
        Me.MezzoEuroNum.TabIndex = 38
        Me.MezzoEuroNum.Text = "000"
        Me.MezzoEuroNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UnEuroNum
        '
        Me.UnEuroNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnEuroNum.ForeColor = System.Drawing.Color.Yellow
        Me.UnEuroNum.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UnEuroNum.Location = New System.Drawing.Point(264, 73)
        Me.UnEuroNum.Name = "UnEuroNum"
        Me.UnEuroNum.Size = New System.Drawing.Size(66, 37)
        Me.UnEuroNum.TabIndex = 37
        Me.UnEuroNum.Text = "000"
        Me.UnEuroNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DueEuroNum
        '
        Me.DueEuroNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DueEuroNum.ForeColor = System.Drawing.Color.Yellow
        Me.DueEuroNum.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DueEuroNum.Location = New System.Drawing.Point(194, 73)
        Me.DueEuroNum.Name = "DueEuroNum"
        Me.DueEuroNum.Size = New System.Drawing.Size(66, 37)
        Me.DueEuroNum.TabIndex = 36
        Me.DueEuroNum.Text = "000"
        Me.DueEuroNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MezzoEuro
        '
        Me.MezzoEuro.BackColor = System.Drawing.Color.White
        Me.MezzoEuro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MezzoEuro.Image = CType(resources.GetObject("MezzoEuro.Image"), System.Drawing.Image)
        Me.MezzoEuro.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MezzoEuro.Location = New System.Drawing.Point(344, 19)
        Me.MezzoEuro.Name = "MezzoEuro"
        Me.MezzoEuro.Size = New System.Drawing.Size(53, 49)
        Me.MezzoEuro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.MezzoEuro.TabIndex = 6
        Me.MezzoEuro.TabStop = False
        '
        'UnEuro
        '
        Me.UnEuro.BackColor = System.Drawing.Color.White
        Me.UnEuro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.UnEuro.Image = CType(resources.GetObject("UnEuro.Image"), System.Drawing.Image)
        Me.UnEuro.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UnEuro.Location = New System.Drawing.Point(271, 19)
        Me.UnEuro.Name = "UnEuro"
        Me.UnEuro.Size = New System.Drawing.Size(53, 49)
        Me.UnEuro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UnEuro.TabIndex = 5
        Me.UnEuro.TabStop = False
        '
        'DueEuro
        '
        Me.DueEuro.BackColor = System.Drawing.Color.White
        Me.DueEuro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DueEuro.Image = CType(resources.GetObject("DueEuro.Image"), System.Drawing.Image)
        Me.DueEuro.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DueEuro.Location = New System.Drawing.Point(201, 19)
        Me.DueEuro.Name = "DueEuro"
        Me.DueEuro.Size = New System.Drawing.Size(53, 49)
        Me.DueEuro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.DueEuro.TabIndex = 4
        Me.DueEuro.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(420, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 51)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Valore Euro"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'MonetaPagataCounter
        '
        Me.MonetaPagataCounter.BackColor = System.Drawing.Color.White
        Me.MonetaPagataCounter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MonetaPagataCounter.Image = CType(resources.GetObject("MonetaPagataCounter.Image"), System.Drawing.Image)
        Me.MonetaPagataCounter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MonetaPagataCounter.Location = New System.Drawing.Point(354, 483)
        Me.MonetaPagataCounter.Name = "MonetaPagataCounter"
        Me.MonetaPagataCounter.Size = New System.Drawing.Size(107, 75)
        Me.MonetaPagataCounter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.MonetaPagataCounter.TabIndex = 2
        Me.MonetaPagataCounter.TabStop = False
        '
        'CommandView
        '
        Me.CommandView.Controls.Add(Me.Label22)
        Me.CommandView.Controls.Add(Me.Mrimaste)
        Me.CommandView.Controls.Add(Me.Mdapagare)
        Me.CommandView.Controls.Add(Me.Work)
        Me.CommandView.Controls.Add(Me.Label5)
        Me.CommandView.Controls.Add(Me.Label3)
        Me.CommandView.Controls.Add(Me.Label2)
        Me.CommandView.Controls.Add(Me.Mpagate)
        Me.CommandView.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CommandView.Location = New System.Drawing.Point(10, 464)
        Me.CommandView.Name = "CommandView"
        Me.CommandView.Size = New System.Drawing.Size(307, 113)
        Me.CommandView.TabIndex = 759
        Me.CommandView.TabStop = False
        Me.CommandView.Text = "Response to header 133 Request hopper status H85"
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(17, 60)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(142, 17)
        Me.Label22.TabIndex = 39
        Me.Label22.Text = "Coins already paid:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Mrimaste
        '
        Me.Mrimaste.BackColor = System.Drawing.Color.Gainsboro
        Me.Mrimaste.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Mrimaste.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Mrimaste.Location = New System.Drawing.Point(178, 77)
        Me.Mrimaste.Name = "Mrimaste"
        Me.Mrimaste.Size = New System.Drawing.Size(80, 16)
        Me.Mrimaste.TabIndex = 36
        Me.Mrimaste.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Mdapagare
        '
        Me.Mdapagare.BackColor = System.Drawing.Color.Gainsboro
        Me.Mdapagare.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Mdapagare.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Mdapagare.Location = New System.Drawing.Point(178, 42)
        Me.Mdapagare.Name = "Mdapagare"
        Me.Mdapagare.Size = New System.Drawing.Size(80, 16)
        Me.Mdapagare.TabIndex = 34
        Me.Mdapagare.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Work
        '
        Me.Work.BackColor = System.Drawing.Color.Gainsboro
        Me.Work.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Work.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Work.Location = New System.Drawing.Point(178, 26)
        Me.Work.Name = "Work"
        Me.Work.Size = New System.Drawing.Size(80, 16)
        Me.Work.TabIndex = 33
        Me.Work.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(17, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(142, 17)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Remained coins to be paid:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(17, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 17)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Coins to be paid:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(17, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 17)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Payments carried out:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Mpagate
        '
        Me.Mpagate.BackColor = System.Drawing.Color.Gainsboro
        Me.Mpagate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Mpagate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Mpagate.Location = New System.Drawing.Point(178, 58)
        Me.Mpagate.Name = "Mpagate"
        Me.Mpagate.Size = New System.Drawing.Size(80, 19)
        Me.Mpagate.TabIndex = 35
        Me.Mpagate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'InitBox
        '
        Me.InitBox.Controls.Add(Me.Serie)
        Me.InitBox.Controls.Add(Me.Modello)
        Me.InitBox.Controls.Add(Me.Produttore)
        Me.InitBox.Controls.Add(Me.Articolo)
        Me.InitBox.Controls.Add(Me.Sw)
        Me.InitBox.Controls.Add(Me.Label12)
        Me.InitBox.Controls.Add(Me.Label13)
        Me.InitBox.Controls.Add(Me.Label14)
        Me.InitBox.Controls.Add(Me.Label15)
        Me.InitBox.Controls.Add(Me.Label16)
        Me.InitBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.InitBox.Location = New System.Drawing.Point(10, 32)
        Me.InitBox.Name = "InitBox"
        Me.InitBox.Size = New System.Drawing.Size(560, 59)
        Me.InitBox.TabIndex = 758
        Me.InitBox.TabStop = False
        '
        'Serie
        '
        Me.Serie.BackColor = System.Drawing.Color.Transparent
        Me.Serie.Cursor = System.Windows.Forms.Cursors.Default
        Me.Serie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Serie.ForeColor = System.Drawing.Color.Yellow
        Me.Serie.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Serie.Location = New System.Drawing.Point(336, 24)
        Me.Serie.Name = "Serie"
        Me.Serie.Size = New System.Drawing.Size(100, 16)
        Me.Serie.TabIndex = 10
        Me.Serie.Text = "esempio"
        Me.Serie.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Modello
        '
        Me.Modello.BackColor = System.Drawing.Color.Transparent
        Me.Modello.ForeColor = System.Drawing.Color.Yellow
        Me.Modello.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Modello.Location = New System.Drawing.Point(128, 24)
        Me.Modello.Name = "Modello"
        Me.Modello.Size = New System.Drawing.Size(80, 16)
        Me.Modello.TabIndex = 9
        Me.Modello.Text = "esempio"
        Me.Modello.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Produttore
        '
        Me.Produttore.BackColor = System.Drawing.Color.Transparent
        Me.Produttore.ForeColor = System.Drawing.Color.Yellow
        Me.Produttore.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Produttore.Location = New System.Drawing.Point(22, 24)
        Me.Produttore.Name = "Produttore"
        Me.Produttore.Size = New System.Drawing.Size(100, 16)
        Me.Produttore.TabIndex = 8
        Me.Produttore.Text = "esempio"
        Me.Produttore.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Articolo
        '
        Me.Articolo.BackColor = System.Drawing.Color.Transparent
        Me.Articolo.ForeColor = System.Drawing.Color.Yellow
        Me.Articolo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Articolo.Location = New System.Drawing.Point(216, 24)
        Me.Articolo.Name = "Articolo"
        Me.Articolo.Size = New System.Drawing.Size(100, 16)
        Me.Articolo.TabIndex = 5
        Me.Articolo.Text = "esempio"
        Me.Articolo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Sw
        '
        Me.Sw.BackColor = System.Drawing.Color.Transparent
        Me.Sw.ForeColor = System.Drawing.Color.Yellow
        Me.Sw.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Sw.Location = New System.Drawing.Point(448, 24)
        Me.Sw.Name = "Sw"
        Me.Sw.Size = New System.Drawing.Size(100, 16)
        Me.Sw.TabIndex = 22
        Me.Sw.Text = "esempio"
        Me.Sw.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(27, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Manufacturer"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(227, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 16)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Category"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(468, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Software rev."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(130, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 16)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Product Name"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(348, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 16)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Serial Number"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OpzioniToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(695, 24)
        Me.MenuStrip1.TabIndex = 762
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChiudiToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ChiudiToolStripMenuItem
        '
        Me.ChiudiToolStripMenuItem.Name = "ChiudiToolStripMenuItem"
        Me.ChiudiToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.ChiudiToolStripMenuItem.Text = "Chiudi"
        '
        'OpzioniToolStripMenuItem
        '
        Me.OpzioniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PortaSerialeToolStripMenuItem})
        Me.OpzioniToolStripMenuItem.Name = "OpzioniToolStripMenuItem"
        Me.OpzioniToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.OpzioniToolStripMenuItem.Text = "Opzioni"
        '
        'PortaSerialeToolStripMenuItem
        '
        Me.PortaSerialeToolStripMenuItem.Name = "PortaSerialeToolStripMenuItem"
        Me.PortaSerialeToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.PortaSerialeToolStripMenuItem.Text = "Porta COM..."
        '
        'Timer133
        '
        '
        'SerialPort1
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelCom})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 590)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(695, 22)
        Me.StatusStrip1.TabIndex = 763
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabelCom
        '
        Me.ToolStripStatusLabelCom.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabelCom.Name = "ToolStripStatusLabelCom"
        Me.ToolStripStatusLabelCom.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabelCom.Text = "ToolStripStatusLabel1"
        '
        'PictureBoxHopper
        '
        Me.PictureBoxHopper.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxHopper.Image = My.Resources.hopper_blu_discriminatore_midi
        Me.PictureBoxHopper.Location = New System.Drawing.Point(576, 32)
        Me.PictureBoxHopper.Name = "PictureBoxHopper"
        Me.PictureBoxHopper.Size = New System.Drawing.Size(107, 107)
        Me.PictureBoxHopper.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxHopper.TabIndex = 764
        Me.PictureBoxHopper.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(513, 513)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(170, 66)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 40
        Me.PictureBox1.TabStop = False
        '
        'PanelQualeHopper
        '
        Me.PanelQualeHopper.Controls.Add(Me.RadioButtonDsc)
        Me.PanelQualeHopper.Controls.Add(Me.RadioButtonEvo)
        Me.PanelQualeHopper.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PanelQualeHopper.Location = New System.Drawing.Point(576, 145)
        Me.PanelQualeHopper.Name = "PanelQualeHopper"
        Me.PanelQualeHopper.Size = New System.Drawing.Size(107, 256)
        Me.PanelQualeHopper.TabIndex = 765
        '
        'RadioButtonDsc
        '
        Me.RadioButtonDsc.AutoSize = True
        Me.RadioButtonDsc.Checked = True
        Me.RadioButtonDsc.ForeColor = System.Drawing.Color.White
        Me.RadioButtonDsc.Location = New System.Drawing.Point(10, 34)
        Me.RadioButtonDsc.Name = "RadioButtonDsc"
        Me.RadioButtonDsc.Size = New System.Drawing.Size(85, 17)
        Me.RadioButtonDsc.TabIndex = 1
        Me.RadioButtonDsc.TabStop = True
        Me.RadioButtonDsc.Text = "Discriminator"
        Me.RadioButtonDsc.UseVisualStyleBackColor = True
        '
        'RadioButtonEvo
        '
        Me.RadioButtonEvo.AutoSize = True
        Me.RadioButtonEvo.ForeColor = System.Drawing.Color.White
        Me.RadioButtonEvo.Location = New System.Drawing.Point(10, 11)
        Me.RadioButtonEvo.Name = "RadioButtonEvo"
        Me.RadioButtonEvo.Size = New System.Drawing.Size(69, 17)
        Me.RadioButtonEvo.TabIndex = 0
        Me.RadioButtonEvo.Text = "Evolution"
        Me.RadioButtonEvo.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(695, 612)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PanelQualeHopper)
        Me.Controls.Add(Me.PictureBoxHopper)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.HeaderBox)
        Me.Controls.Add(Me.FotoBox)
        Me.Controls.Add(Me.CommandView)
        Me.Controls.Add(Me.MonetaPagataCounter)
        Me.Controls.Add(Me.InitBox)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bratevia Discriminator/Evolution Demo"
        Me.HeaderBox.ResumeLayout(False)
        Me.HeaderBox.PerformLayout()
        Me.FotoBox.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxSorter.ResumeLayout(False)
        Me.GroupBoxSorter.PerformLayout()
        CType(Me.NumericUpDownSorterCh0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSorterCh3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSorterCh2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSorterCh1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MezzoEuro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnEuro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DueEuro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MonetaPagataCounter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CommandView.ResumeLayout(False)
        Me.InitBox.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBoxHopper, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelQualeHopper.ResumeLayout(False)
        Me.PanelQualeHopper.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HeaderBox As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents RxTerminal As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents RxAscii As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxTerminal As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents FotoBox As System.Windows.Forms.GroupBox
    Friend WithEvents InEuro As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TotalDispense As System.Windows.Forms.Button
    Friend WithEvents mpagatebis As System.Windows.Forms.Label
    Friend WithEvents MezzoEuroNum As System.Windows.Forms.Label
    Friend WithEvents UnEuroNum As System.Windows.Forms.Label
    Friend WithEvents DueEuroNum As System.Windows.Forms.Label
    Friend WithEvents MezzoEuro As System.Windows.Forms.PictureBox
    Friend WithEvents UnEuro As System.Windows.Forms.PictureBox
    Friend WithEvents DueEuro As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MonetaPagataCounter As System.Windows.Forms.PictureBox
    Friend WithEvents CommandView As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Mrimaste As System.Windows.Forms.Label
    Friend WithEvents Mdapagare As System.Windows.Forms.Label
    Friend WithEvents Work As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Mpagate As System.Windows.Forms.Label
    Friend WithEvents InitBox As System.Windows.Forms.GroupBox
    Friend WithEvents Serie As System.Windows.Forms.Label
    Friend WithEvents Modello As System.Windows.Forms.Label
    Friend WithEvents Produttore As System.Windows.Forms.Label
    Friend WithEvents Articolo As System.Windows.Forms.Label
    Friend WithEvents Sw As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChiudiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpzioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer133 As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents PortaSerialeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabelCom As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonStop As System.Windows.Forms.Button
    Friend WithEvents GroupBoxSorter As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelCh1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownSorterCh3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownSorterCh2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownSorterCh1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBoxHopper As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelQualeHopper As System.Windows.Forms.Panel
    Friend WithEvents RadioButtonDsc As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonEvo As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownSorterCh0 As System.Windows.Forms.NumericUpDown

End Class
