<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormWeights
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.btnWeightsSave = New System.Windows.Forms.Button()
        Me.btnWeightsCancel = New System.Windows.Forms.Button()
        Me.updnWeight1 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.updnWeight2 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.updnWeight3 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.updnWeight4 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.updnWeight5 = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.updnWeight6 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.updnWeight7 = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.updnWeight8 = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.updnWeight9 = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.updnWeight10 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.updnWeight11 = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.updnWeight12 = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.updnWeight13 = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.updnWeight14 = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.updnWeight15 = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.updnWeight16 = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.sFile = New System.Windows.Forms.SaveFileDialog()
        Me.btnWeightsLoad = New System.Windows.Forms.Button()
        CType(Me.updnWeight1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnWeight2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnWeight3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnWeight4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnWeight5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnWeight6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnWeight7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnWeight8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnWeight9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnWeight10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnWeight11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnWeight12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnWeight13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnWeight14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnWeight15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnWeight16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnWeightsSave
        '
        Me.btnWeightsSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWeightsSave.Location = New System.Drawing.Point(337, 438)
        Me.btnWeightsSave.Name = "btnWeightsSave"
        Me.btnWeightsSave.Size = New System.Drawing.Size(95, 66)
        Me.btnWeightsSave.TabIndex = 0
        Me.btnWeightsSave.Text = "Save Weights File"
        Me.btnWeightsSave.UseVisualStyleBackColor = True
        '
        'btnWeightsCancel
        '
        Me.btnWeightsCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWeightsCancel.Location = New System.Drawing.Point(470, 473)
        Me.btnWeightsCancel.Name = "btnWeightsCancel"
        Me.btnWeightsCancel.Size = New System.Drawing.Size(95, 31)
        Me.btnWeightsCancel.TabIndex = 1
        Me.btnWeightsCancel.Text = "Close"
        Me.btnWeightsCancel.UseVisualStyleBackColor = True
        '
        'updnWeight1
        '
        Me.updnWeight1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight1.Location = New System.Drawing.Point(92, 44)
        Me.updnWeight1.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight1.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight1.Name = "updnWeight1"
        Me.updnWeight1.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight1.TabIndex = 2
        Me.updnWeight1.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(60, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(60, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "2"
        '
        'updnWeight2
        '
        Me.updnWeight2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight2.Location = New System.Drawing.Point(92, 73)
        Me.updnWeight2.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight2.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight2.Name = "updnWeight2"
        Me.updnWeight2.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight2.TabIndex = 4
        Me.updnWeight2.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(60, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "3"
        '
        'updnWeight3
        '
        Me.updnWeight3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight3.Location = New System.Drawing.Point(92, 102)
        Me.updnWeight3.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight3.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight3.Name = "updnWeight3"
        Me.updnWeight3.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight3.TabIndex = 6
        Me.updnWeight3.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(60, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "4"
        '
        'updnWeight4
        '
        Me.updnWeight4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight4.Location = New System.Drawing.Point(92, 131)
        Me.updnWeight4.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight4.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight4.Name = "updnWeight4"
        Me.updnWeight4.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight4.TabIndex = 8
        Me.updnWeight4.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(60, 162)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "5"
        '
        'updnWeight5
        '
        Me.updnWeight5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight5.Location = New System.Drawing.Point(92, 160)
        Me.updnWeight5.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight5.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight5.Name = "updnWeight5"
        Me.updnWeight5.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight5.TabIndex = 10
        Me.updnWeight5.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(60, 191)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "6"
        '
        'updnWeight6
        '
        Me.updnWeight6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight6.Location = New System.Drawing.Point(92, 189)
        Me.updnWeight6.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight6.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight6.Name = "updnWeight6"
        Me.updnWeight6.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight6.TabIndex = 12
        Me.updnWeight6.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(60, 220)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 17)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "7"
        '
        'updnWeight7
        '
        Me.updnWeight7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight7.Location = New System.Drawing.Point(92, 218)
        Me.updnWeight7.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight7.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight7.Name = "updnWeight7"
        Me.updnWeight7.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight7.TabIndex = 14
        Me.updnWeight7.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(60, 249)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 17)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "8"
        '
        'updnWeight8
        '
        Me.updnWeight8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight8.Location = New System.Drawing.Point(92, 247)
        Me.updnWeight8.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight8.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight8.Name = "updnWeight8"
        Me.updnWeight8.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight8.TabIndex = 16
        Me.updnWeight8.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(60, 278)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 17)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "9"
        '
        'updnWeight9
        '
        Me.updnWeight9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight9.Location = New System.Drawing.Point(92, 276)
        Me.updnWeight9.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight9.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight9.Name = "updnWeight9"
        Me.updnWeight9.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight9.TabIndex = 18
        Me.updnWeight9.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(54, 307)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 17)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "10"
        '
        'updnWeight10
        '
        Me.updnWeight10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight10.Location = New System.Drawing.Point(92, 305)
        Me.updnWeight10.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight10.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight10.Name = "updnWeight10"
        Me.updnWeight10.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight10.TabIndex = 20
        Me.updnWeight10.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(54, 336)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 17)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "11"
        '
        'updnWeight11
        '
        Me.updnWeight11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight11.Location = New System.Drawing.Point(92, 334)
        Me.updnWeight11.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight11.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight11.Name = "updnWeight11"
        Me.updnWeight11.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight11.TabIndex = 22
        Me.updnWeight11.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(54, 365)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 17)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "12"
        '
        'updnWeight12
        '
        Me.updnWeight12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight12.Location = New System.Drawing.Point(92, 363)
        Me.updnWeight12.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight12.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight12.Name = "updnWeight12"
        Me.updnWeight12.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight12.TabIndex = 24
        Me.updnWeight12.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(54, 394)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 17)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "13"
        '
        'updnWeight13
        '
        Me.updnWeight13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight13.Location = New System.Drawing.Point(92, 392)
        Me.updnWeight13.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight13.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight13.Name = "updnWeight13"
        Me.updnWeight13.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight13.TabIndex = 26
        Me.updnWeight13.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(54, 423)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(26, 17)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "14"
        '
        'updnWeight14
        '
        Me.updnWeight14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight14.Location = New System.Drawing.Point(92, 421)
        Me.updnWeight14.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight14.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight14.Name = "updnWeight14"
        Me.updnWeight14.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight14.TabIndex = 28
        Me.updnWeight14.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(54, 451)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(26, 17)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "15"
        '
        'updnWeight15
        '
        Me.updnWeight15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight15.Location = New System.Drawing.Point(92, 449)
        Me.updnWeight15.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight15.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight15.Name = "updnWeight15"
        Me.updnWeight15.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight15.TabIndex = 30
        Me.updnWeight15.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(54, 480)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(26, 17)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "16"
        '
        'updnWeight16
        '
        Me.updnWeight16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnWeight16.Location = New System.Drawing.Point(92, 478)
        Me.updnWeight16.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.updnWeight16.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.updnWeight16.Name = "updnWeight16"
        Me.updnWeight16.Size = New System.Drawing.Size(77, 23)
        Me.updnWeight16.TabIndex = 32
        Me.updnWeight16.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.11881!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(18, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 20)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "Cage#"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.11881!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(95, 18)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(97, 20)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "Weight (g)"
        '
        'btnWeightsLoad
        '
        Me.btnWeightsLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.980198!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWeightsLoad.Location = New System.Drawing.Point(212, 438)
        Me.btnWeightsLoad.Name = "btnWeightsLoad"
        Me.btnWeightsLoad.Size = New System.Drawing.Size(95, 66)
        Me.btnWeightsLoad.TabIndex = 39
        Me.btnWeightsLoad.Text = "Load Weights File"
        Me.btnWeightsLoad.UseVisualStyleBackColor = True
        '
        'FormWeights
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(597, 531)
        Me.Controls.Add(Me.btnWeightsLoad)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.updnWeight16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.updnWeight15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.updnWeight14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.updnWeight13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.updnWeight12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.updnWeight11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.updnWeight10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.updnWeight9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.updnWeight8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.updnWeight7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.updnWeight6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.updnWeight5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.updnWeight4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.updnWeight3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.updnWeight2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.updnWeight1)
        Me.Controls.Add(Me.btnWeightsCancel)
        Me.Controls.Add(Me.btnWeightsSave)
        Me.Name = "FormWeights"
        Me.Text = "Set Animal Weights"
        CType(Me.updnWeight1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnWeight2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnWeight3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnWeight4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnWeight5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnWeight6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnWeight7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnWeight8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnWeight9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnWeight10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnWeight11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnWeight12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnWeight13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnWeight14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnWeight15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnWeight16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnWeightsSave As Button
    Friend WithEvents btnWeightsCancel As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents sFile As SaveFileDialog
    Friend WithEvents btnWeightsLoad As Button
    Public WithEvents updnWeight1 As NumericUpDown
    Public WithEvents updnWeight2 As NumericUpDown
    Public WithEvents updnWeight3 As NumericUpDown
    Public WithEvents updnWeight4 As NumericUpDown
    Public WithEvents updnWeight5 As NumericUpDown
    Public WithEvents updnWeight6 As NumericUpDown
    Public WithEvents updnWeight7 As NumericUpDown
    Public WithEvents updnWeight8 As NumericUpDown
    Public WithEvents updnWeight9 As NumericUpDown
    Public WithEvents updnWeight10 As NumericUpDown
    Public WithEvents updnWeight11 As NumericUpDown
    Public WithEvents updnWeight12 As NumericUpDown
    Public WithEvents updnWeight13 As NumericUpDown
    Public WithEvents updnWeight14 As NumericUpDown
    Public WithEvents updnWeight15 As NumericUpDown
    Public WithEvents updnWeight16 As NumericUpDown

End Class
