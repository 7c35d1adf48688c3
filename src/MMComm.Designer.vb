<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MMComm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MMComm))
        Me.MSComm1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.sFile = New System.Windows.Forms.SaveFileDialog()
        Me.DirectoryEntry1 = New System.DirectoryServices.DirectoryEntry()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblLogFileStrip = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Text1 = New System.Windows.Forms.RichTextBox()
        Me.led1 = New System.Windows.Forms.Button()
        Me.comboPort = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenLogFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseLogFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnimalWeightsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowWeightsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnitsReportedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MlgminToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MlghrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MlkgminToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MlkghrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LiterskghrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FunctionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddCommentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.msTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.tbxFlow = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbxO2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbxCO2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbxTemp = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbxPressure = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbxWeight = New System.Windows.Forms.TextBox()
        Me.lblCageID = New System.Windows.Forms.Label()
        Me.tbxCageID = New System.Windows.Forms.TextBox()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnSTOP = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbxTime = New System.Windows.Forms.TextBox()
        Me.ledMonitoring = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbxFlowSTP = New System.Windows.Forms.TextBox()
        Me.updnAveraging = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.updnLogInterval = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.led3 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.updnYScale = New System.Windows.Forms.NumericUpDown()
        Me.chkbxShowRER = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chkbxShowDelta = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnAveraging, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnLogInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnYScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MSComm1
        '
        Me.MSComm1.PortName = "----"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'sFile
        '
        Me.sFile.OverwritePrompt = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(17, 17)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblLogFileStrip})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 655)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1301, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblLogFileStrip
        '
        Me.lblLogFileStrip.AutoSize = False
        Me.lblLogFileStrip.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblLogFileStrip.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLogFileStrip.Name = "lblLogFileStrip"
        Me.lblLogFileStrip.Size = New System.Drawing.Size(300, 17)
        Me.lblLogFileStrip.Text = "Log File:"
        Me.lblLogFileStrip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1
        '
        Me.Text1.BackColor = System.Drawing.Color.Ivory
        Me.Text1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.65!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.Location = New System.Drawing.Point(1055, 27)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(234, 336)
        Me.Text1.TabIndex = 4
        Me.Text1.Text = ""
        '
        'led1
        '
        Me.led1.Location = New System.Drawing.Point(131, 624)
        Me.led1.Name = "led1"
        Me.led1.Size = New System.Drawing.Size(18, 19)
        Me.led1.TabIndex = 6
        Me.led1.UseVisualStyleBackColor = True
        '
        'comboPort
        '
        Me.comboPort.FormattingEnabled = True
        Me.comboPort.Location = New System.Drawing.Point(1183, 563)
        Me.comboPort.Name = "comboPort"
        Me.comboPort.Size = New System.Drawing.Size(99, 21)
        Me.comboPort.TabIndex = 224
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.11881!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(1182, 543)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(107, 20)
        Me.Label41.TabIndex = 225
        Me.Label41.Text = "COM PORT"
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(1211, 614)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(78, 35)
        Me.btnExit.TabIndex = 226
        Me.btnExit.Text = "EXIT"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(17, 17)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.AnimalWeightsToolStripMenuItem, Me.FunctionsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1301, 25)
        Me.MenuStrip1.TabIndex = 228
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenLogFileToolStripMenuItem, Me.CloseLogFileToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(39, 21)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenLogFileToolStripMenuItem
        '
        Me.OpenLogFileToolStripMenuItem.Name = "OpenLogFileToolStripMenuItem"
        Me.OpenLogFileToolStripMenuItem.Size = New System.Drawing.Size(201, 24)
        Me.OpenLogFileToolStripMenuItem.Text = "Open/Create Log File"
        '
        'CloseLogFileToolStripMenuItem
        '
        Me.CloseLogFileToolStripMenuItem.Name = "CloseLogFileToolStripMenuItem"
        Me.CloseLogFileToolStripMenuItem.Size = New System.Drawing.Size(201, 24)
        Me.CloseLogFileToolStripMenuItem.Text = "Close Log File"
        '
        'AnimalWeightsToolStripMenuItem
        '
        Me.AnimalWeightsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowWeightsToolStripMenuItem, Me.UnitsReportedToolStripMenuItem})
        Me.AnimalWeightsToolStripMenuItem.Name = "AnimalWeightsToolStripMenuItem"
        Me.AnimalWeightsToolStripMenuItem.Size = New System.Drawing.Size(99, 21)
        Me.AnimalWeightsToolStripMenuItem.Text = "Configuration"
        '
        'ShowWeightsToolStripMenuItem
        '
        Me.ShowWeightsToolStripMenuItem.Name = "ShowWeightsToolStripMenuItem"
        Me.ShowWeightsToolStripMenuItem.Size = New System.Drawing.Size(169, 24)
        Me.ShowWeightsToolStripMenuItem.Text = "&Show Weights"
        '
        'UnitsReportedToolStripMenuItem
        '
        Me.UnitsReportedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MlgminToolStripMenuItem, Me.MlghrToolStripMenuItem, Me.MlkgminToolStripMenuItem, Me.MlkghrToolStripMenuItem, Me.LiterskghrToolStripMenuItem})
        Me.UnitsReportedToolStripMenuItem.Name = "UnitsReportedToolStripMenuItem"
        Me.UnitsReportedToolStripMenuItem.Size = New System.Drawing.Size(169, 24)
        Me.UnitsReportedToolStripMenuItem.Text = "&Units Reported "
        '
        'MlgminToolStripMenuItem
        '
        Me.MlgminToolStripMenuItem.Name = "MlgminToolStripMenuItem"
        Me.MlgminToolStripMenuItem.Size = New System.Drawing.Size(141, 24)
        Me.MlgminToolStripMenuItem.Text = "ml/g/min"
        '
        'MlghrToolStripMenuItem
        '
        Me.MlghrToolStripMenuItem.Name = "MlghrToolStripMenuItem"
        Me.MlghrToolStripMenuItem.Size = New System.Drawing.Size(141, 24)
        Me.MlghrToolStripMenuItem.Text = "ml/g/hr"
        '
        'MlkgminToolStripMenuItem
        '
        Me.MlkgminToolStripMenuItem.Name = "MlkgminToolStripMenuItem"
        Me.MlkgminToolStripMenuItem.Size = New System.Drawing.Size(141, 24)
        Me.MlkgminToolStripMenuItem.Text = "ml/kg/min"
        '
        'MlkghrToolStripMenuItem
        '
        Me.MlkghrToolStripMenuItem.Name = "MlkghrToolStripMenuItem"
        Me.MlkghrToolStripMenuItem.Size = New System.Drawing.Size(141, 24)
        Me.MlkghrToolStripMenuItem.Text = "ml/kg/hr"
        '
        'LiterskghrToolStripMenuItem
        '
        Me.LiterskghrToolStripMenuItem.Name = "LiterskghrToolStripMenuItem"
        Me.LiterskghrToolStripMenuItem.Size = New System.Drawing.Size(141, 24)
        Me.LiterskghrToolStripMenuItem.Text = "liters/kg/hr"
        '
        'FunctionsToolStripMenuItem
        '
        Me.FunctionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddCommentToolStripMenuItem})
        Me.FunctionsToolStripMenuItem.Name = "FunctionsToolStripMenuItem"
        Me.FunctionsToolStripMenuItem.Size = New System.Drawing.Size(74, 21)
        Me.FunctionsToolStripMenuItem.Text = "Functions"
        '
        'AddCommentToolStripMenuItem
        '
        Me.AddCommentToolStripMenuItem.Name = "AddCommentToolStripMenuItem"
        Me.AddCommentToolStripMenuItem.Size = New System.Drawing.Size(232, 24)
        Me.AddCommentToolStripMenuItem.Text = "Add Comment (Ctl+Space)"
        '
        'msTimer
        '
        Me.msTimer.Interval = 1
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.LightBlue
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1.Location = New System.Drawing.Point(14, 27)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(1020, 555)
        Me.Picture1.TabIndex = 231
        Me.Picture1.TabStop = False
        '
        'tbxFlow
        '
        Me.tbxFlow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbxFlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxFlow.Location = New System.Drawing.Point(158, 622)
        Me.tbxFlow.Name = "tbxFlow"
        Me.tbxFlow.Size = New System.Drawing.Size(60, 23)
        Me.tbxFlow.TabIndex = 232
        Me.tbxFlow.Text = "- - - - -"
        Me.tbxFlow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(151, 603)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 17)
        Me.Label1.TabIndex = 233
        Me.Label1.Text = "Flow lpm"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(322, 603)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 17)
        Me.Label2.TabIndex = 235
        Me.Label2.Text = "%O2"
        '
        'tbxO2
        '
        Me.tbxO2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tbxO2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxO2.Location = New System.Drawing.Point(310, 622)
        Me.tbxO2.Name = "tbxO2"
        Me.tbxO2.Size = New System.Drawing.Size(60, 23)
        Me.tbxO2.TabIndex = 234
        Me.tbxO2.Text = "- - - - -"
        Me.tbxO2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(393, 603)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 17)
        Me.Label3.TabIndex = 237
        Me.Label3.Text = "%CO2"
        '
        'tbxCO2
        '
        Me.tbxCO2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tbxCO2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCO2.Location = New System.Drawing.Point(389, 622)
        Me.tbxCO2.Name = "tbxCO2"
        Me.tbxCO2.Size = New System.Drawing.Size(60, 23)
        Me.tbxCO2.TabIndex = 236
        Me.tbxCO2.Text = "- - - - -"
        Me.tbxCO2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(467, 603)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 17)
        Me.Label4.TabIndex = 239
        Me.Label4.Text = "Temp C"
        '
        'tbxTemp
        '
        Me.tbxTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxTemp.Location = New System.Drawing.Point(470, 622)
        Me.tbxTemp.Name = "tbxTemp"
        Me.tbxTemp.Size = New System.Drawing.Size(60, 23)
        Me.tbxTemp.TabIndex = 238
        Me.tbxTemp.Text = "- - - - -"
        Me.tbxTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(541, 603)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 17)
        Me.Label5.TabIndex = 241
        Me.Label5.Text = "Pres mbar"
        '
        'tbxPressure
        '
        Me.tbxPressure.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxPressure.Location = New System.Drawing.Point(553, 622)
        Me.tbxPressure.Name = "tbxPressure"
        Me.tbxPressure.Size = New System.Drawing.Size(60, 23)
        Me.tbxPressure.TabIndex = 240
        Me.tbxPressure.Text = "- - - - -"
        Me.tbxPressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(635, 603)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 17)
        Me.Label6.TabIndex = 243
        Me.Label6.Text = "Weight g"
        '
        'tbxWeight
        '
        Me.tbxWeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxWeight.Location = New System.Drawing.Point(640, 622)
        Me.tbxWeight.Name = "tbxWeight"
        Me.tbxWeight.Size = New System.Drawing.Size(60, 23)
        Me.tbxWeight.TabIndex = 242
        Me.tbxWeight.Text = "- - - - -"
        Me.tbxWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCageID
        '
        Me.lblCageID.AutoSize = True
        Me.lblCageID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCageID.Location = New System.Drawing.Point(717, 603)
        Me.lblCageID.Name = "lblCageID"
        Me.lblCageID.Size = New System.Drawing.Size(60, 17)
        Me.lblCageID.TabIndex = 245
        Me.lblCageID.Text = "CageID"
        '
        'tbxCageID
        '
        Me.tbxCageID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCageID.Location = New System.Drawing.Point(722, 622)
        Me.tbxCageID.Name = "tbxCageID"
        Me.tbxCageID.Size = New System.Drawing.Size(50, 23)
        Me.tbxCageID.TabIndex = 244
        Me.tbxCageID.Text = "1"
        Me.tbxCageID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnStart
        '
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.ForeColor = System.Drawing.Color.ForestGreen
        Me.btnStart.Location = New System.Drawing.Point(1011, 618)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(69, 26)
        Me.btnStart.TabIndex = 246
        Me.btnStart.Text = "START"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnSTOP
        '
        Me.btnSTOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSTOP.ForeColor = System.Drawing.Color.Crimson
        Me.btnSTOP.Location = New System.Drawing.Point(1110, 618)
        Me.btnSTOP.Name = "btnSTOP"
        Me.btnSTOP.Size = New System.Drawing.Size(69, 26)
        Me.btnSTOP.TabIndex = 247
        Me.btnSTOP.Text = "STOP"
        Me.btnSTOP.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 600)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 17)
        Me.Label7.TabIndex = 249
        Me.Label7.Text = "Elapsed Time"
        '
        'tbxTime
        '
        Me.tbxTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tbxTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.11881!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxTime.Location = New System.Drawing.Point(15, 621)
        Me.tbxTime.Name = "tbxTime"
        Me.tbxTime.Size = New System.Drawing.Size(106, 27)
        Me.tbxTime.TabIndex = 248
        Me.tbxTime.Text = "00:00:00"
        Me.tbxTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ledMonitoring
        '
        Me.ledMonitoring.BackColor = System.Drawing.Color.DarkRed
        Me.ledMonitoring.Location = New System.Drawing.Point(1087, 623)
        Me.ledMonitoring.Name = "ledMonitoring"
        Me.ledMonitoring.Size = New System.Drawing.Size(18, 19)
        Me.ledMonitoring.TabIndex = 252
        Me.ledMonitoring.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Location = New System.Drawing.Point(1060, 558)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(69, 26)
        Me.btnClear.TabIndex = 254
        Me.btnClear.Text = "CLEAR"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(227, 603)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 17)
        Me.Label8.TabIndex = 256
        Me.Label8.Text = "Flow STPD"
        '
        'tbxFlowSTP
        '
        Me.tbxFlowSTP.BackColor = System.Drawing.Color.PaleTurquoise
        Me.tbxFlowSTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxFlowSTP.Location = New System.Drawing.Point(235, 622)
        Me.tbxFlowSTP.Name = "tbxFlowSTP"
        Me.tbxFlowSTP.Size = New System.Drawing.Size(60, 23)
        Me.tbxFlowSTP.TabIndex = 255
        Me.tbxFlowSTP.Text = "- - - - -"
        Me.tbxFlowSTP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'updnAveraging
        '
        Me.updnAveraging.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnAveraging.Location = New System.Drawing.Point(793, 621)
        Me.updnAveraging.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.updnAveraging.Name = "updnAveraging"
        Me.updnAveraging.Size = New System.Drawing.Size(55, 23)
        Me.updnAveraging.TabIndex = 257
        Me.updnAveraging.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(789, 601)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 17)
        Me.Label9.TabIndex = 258
        Me.Label9.Text = "Avg Sec"
        '
        'updnLogInterval
        '
        Me.updnLogInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnLogInterval.Location = New System.Drawing.Point(867, 620)
        Me.updnLogInterval.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.updnLogInterval.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.updnLogInterval.Name = "updnLogInterval"
        Me.updnLogInterval.Size = New System.Drawing.Size(55, 23)
        Me.updnLogInterval.TabIndex = 259
        Me.updnLogInterval.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(862, 600)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 17)
        Me.Label10.TabIndex = 260
        Me.Label10.Text = "Log Int"
        '
        'led3
        '
        Me.led3.BackColor = System.Drawing.Color.LightGray
        Me.led3.Location = New System.Drawing.Point(1137, 561)
        Me.led3.Name = "led3"
        Me.led3.Size = New System.Drawing.Size(18, 19)
        Me.led3.TabIndex = 261
        Me.led3.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(935, 600)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 17)
        Me.Label11.TabIndex = 263
        Me.Label11.Text = "Y Scale"
        '
        'updnYScale
        '
        Me.updnYScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnYScale.Location = New System.Drawing.Point(940, 620)
        Me.updnYScale.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.updnYScale.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.updnYScale.Name = "updnYScale"
        Me.updnYScale.Size = New System.Drawing.Size(55, 23)
        Me.updnYScale.TabIndex = 262
        Me.updnYScale.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkbxShowRER
        '
        Me.chkbxShowRER.AutoSize = True
        Me.chkbxShowRER.Checked = True
        Me.chkbxShowRER.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkbxShowRER.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkbxShowRER.Location = New System.Drawing.Point(1055, 493)
        Me.chkbxShowRER.Name = "chkbxShowRER"
        Me.chkbxShowRER.Size = New System.Drawing.Size(94, 21)
        Me.chkbxShowRER.TabIndex = 264
        Me.chkbxShowRER.Text = "Show RER"
        Me.chkbxShowRER.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(1067, 377)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(123, 69)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 265
        Me.PictureBox1.TabStop = False
        '
        'chkbxShowDelta
        '
        Me.chkbxShowDelta.AutoSize = True
        Me.chkbxShowDelta.Checked = True
        Me.chkbxShowDelta.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkbxShowDelta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkbxShowDelta.Location = New System.Drawing.Point(1055, 520)
        Me.chkbxShowDelta.Name = "chkbxShowDelta"
        Me.chkbxShowDelta.Size = New System.Drawing.Size(130, 21)
        Me.chkbxShowDelta.TabIndex = 266
        Me.chkbxShowDelta.Text = "Show gas deltas"
        Me.chkbxShowDelta.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25743!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(1072, 458)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(153, 25)
        Me.Label12.TabIndex = 267
        Me.Label12.Text = "MM-CommVS"
        '
        'MMComm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1301, 677)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.chkbxShowDelta)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.chkbxShowRER)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.updnYScale)
        Me.Controls.Add(Me.led3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.updnLogInterval)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.updnAveraging)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbxFlowSTP)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.ledMonitoring)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbxTime)
        Me.Controls.Add(Me.btnSTOP)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.lblCageID)
        Me.Controls.Add(Me.tbxCageID)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbxWeight)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tbxPressure)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbxTemp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbxCO2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbxO2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbxFlow)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.comboPort)
        Me.Controls.Add(Me.led1)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MMComm"
        Me.RightToLeftLayout = True
        Me.Text = "MM-CommVS v4.11"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnAveraging, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnLogInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnYScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MSComm1 As System.IO.Ports.SerialPort
    Friend WithEvents Timer1 As Timer
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents sFile As SaveFileDialog
    Friend WithEvents DirectoryEntry1 As System.DirectoryServices.DirectoryEntry
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents Text1 As RichTextBox
    Friend WithEvents led1 As Button
    Friend WithEvents comboPort As ComboBox
    Friend WithEvents Label41 As Label
    Friend WithEvents btnExit As Button
    Friend WithEvents lblLogFileStrip As ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenLogFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CloseLogFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents msTimer As Timer
    Friend WithEvents Picture1 As PictureBox
    Friend WithEvents tbxFlow As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents tbxO2 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents tbxCO2 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents tbxTemp As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents tbxPressure As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents tbxWeight As TextBox
    Friend WithEvents lblCageID As Label
    Friend WithEvents tbxCageID As TextBox
    Friend WithEvents btnStart As Button
    Friend WithEvents btnSTOP As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents tbxTime As TextBox
    Friend WithEvents AnimalWeightsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowWeightsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ledMonitoring As Button
    Friend WithEvents btnClear As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents tbxFlowSTP As TextBox
    Friend WithEvents UnitsReportedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MlgminToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MlghrToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MlkgminToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MlkghrToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents updnAveraging As NumericUpDown
    Friend WithEvents Label9 As Label
    Friend WithEvents updnLogInterval As NumericUpDown
    Friend WithEvents Label10 As Label
    Friend WithEvents LiterskghrToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents led3 As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents updnYScale As NumericUpDown
    Friend WithEvents chkbxShowRER As CheckBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents chkbxShowDelta As CheckBox
    Friend WithEvents Label12 As Label
    Friend WithEvents FunctionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddCommentToolStripMenuItem As ToolStripMenuItem
End Class
