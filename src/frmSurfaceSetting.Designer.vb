Partial Class frmSurfaceSetting
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '
    '設計‐ツールで必要です。
    Private components As System.ComponentModel.IContainer

    '修正にはデザイン ビューア、または、コード エディタを使います。
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cmbWood As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOrientation As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBulkMaterial As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents numRecpALength As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRecpBLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRecpAngle As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRealALength As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRealBLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRealAngle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents numRealAsA As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRealAsB As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRealBsA As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRealBsB As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRecpAsA As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRecpAsB As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRecpBsA As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRecpBsB As System.Windows.Forms.NumericUpDown
    Friend WithEvents picRealLattice As System.Windows.Forms.PictureBox
    Friend WithEvents picRecpLattice As System.Windows.Forms.PictureBox
    Friend WithEvents txtRecpBase As System.Windows.Forms.TextBox
    Friend WithEvents txtRecpBase2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRecpBase3 As System.Windows.Forms.TextBox
    Friend WithEvents txtRecpBase4 As System.Windows.Forms.TextBox
    Friend WithEvents btnRealReg As System.Windows.Forms.Button
    Friend WithEvents btnRecpReg As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.numRecpBsB = New System.Windows.Forms.NumericUpDown
        Me.numRecpBsA = New System.Windows.Forms.NumericUpDown
        Me.numRecpAsB = New System.Windows.Forms.NumericUpDown
        Me.Label24 = New System.Windows.Forms.Label
        Me.numRecpAsA = New System.Windows.Forms.NumericUpDown
        Me.numRecpALength = New System.Windows.Forms.NumericUpDown
        Me.numRecpBLength = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.numRecpAngle = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.cmbWood = New System.Windows.Forms.ComboBox
        Me.cmbOrientation = New System.Windows.Forms.ComboBox
        Me.cmbBulkMaterial = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnRealReg = New System.Windows.Forms.Button
        Me.Label59 = New System.Windows.Forms.Label
        Me.numRealBsA = New System.Windows.Forms.NumericUpDown
        Me.numRealBsB = New System.Windows.Forms.NumericUpDown
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.numRealAngle = New System.Windows.Forms.NumericUpDown
        Me.Label52 = New System.Windows.Forms.Label
        Me.numRealALength = New System.Windows.Forms.NumericUpDown
        Me.numRealAsA = New System.Windows.Forms.NumericUpDown
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.numRealBLength = New System.Windows.Forms.NumericUpDown
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.numRealAsB = New System.Windows.Forms.NumericUpDown
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnRecpReg = New System.Windows.Forms.Button
        Me.txtRecpBase = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtRecpBase2 = New System.Windows.Forms.TextBox
        Me.txtRecpBase3 = New System.Windows.Forms.TextBox
        Me.txtRecpBase4 = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.picRealLattice = New System.Windows.Forms.PictureBox
        Me.picRecpLattice = New System.Windows.Forms.PictureBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        CType(Me.numRecpBsB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRecpBsA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRecpAsB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRecpAsA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRecpALength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRecpBLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRecpAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.numRealBsA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRealBsB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRealAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRealALength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRealAsA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRealBLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRealAsB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'numRecpBsB
        '
        Me.numRecpBsB.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numRecpBsB.Location = New System.Drawing.Point(200, 216)
        Me.numRecpBsB.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numRecpBsB.Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
        Me.numRecpBsB.Name = "numRecpBsB"
        Me.numRecpBsB.Size = New System.Drawing.Size(72, 29)
        Me.numRecpBsB.TabIndex = 10
        Me.numRecpBsB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numRecpBsB.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numRecpBsA
        '
        Me.numRecpBsA.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numRecpBsA.Location = New System.Drawing.Point(88, 216)
        Me.numRecpBsA.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numRecpBsA.Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
        Me.numRecpBsA.Name = "numRecpBsA"
        Me.numRecpBsA.Size = New System.Drawing.Size(72, 29)
        Me.numRecpBsA.TabIndex = 9
        Me.numRecpBsA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numRecpAsB
        '
        Me.numRecpAsB.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numRecpAsB.Location = New System.Drawing.Point(200, 144)
        Me.numRecpAsB.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numRecpAsB.Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
        Me.numRecpAsB.Name = "numRecpAsB"
        Me.numRecpAsB.Size = New System.Drawing.Size(72, 29)
        Me.numRecpAsB.TabIndex = 8
        Me.numRecpAsB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(16, 120)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(128, 16)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "Surface Unit Vector"
        '
        'numRecpAsA
        '
        Me.numRecpAsA.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numRecpAsA.Location = New System.Drawing.Point(88, 144)
        Me.numRecpAsA.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numRecpAsA.Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
        Me.numRecpAsA.Name = "numRecpAsA"
        Me.numRecpAsA.Size = New System.Drawing.Size(72, 29)
        Me.numRecpAsA.TabIndex = 7
        Me.numRecpAsA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numRecpAsA.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numRecpALength
        '
        Me.numRecpALength.DecimalPlaces = 3
        Me.numRecpALength.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numRecpALength.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numRecpALength.Location = New System.Drawing.Point(208, 40)
        Me.numRecpALength.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numRecpALength.Name = "numRecpALength"
        Me.numRecpALength.Size = New System.Drawing.Size(88, 29)
        Me.numRecpALength.TabIndex = 4
        Me.numRecpALength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numRecpALength.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numRecpBLength
        '
        Me.numRecpBLength.DecimalPlaces = 3
        Me.numRecpBLength.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numRecpBLength.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numRecpBLength.Location = New System.Drawing.Point(208, 80)
        Me.numRecpBLength.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numRecpBLength.Name = "numRecpBLength"
        Me.numRecpBLength.Size = New System.Drawing.Size(88, 29)
        Me.numRecpBLength.TabIndex = 6
        Me.numRecpBLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numRecpBLength.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(304, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 16)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "[1/nm]"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(160, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "1x1 Unit Vector Length"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(24, 72)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(64, 23)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        '
        'numRecpAngle
        '
        Me.numRecpAngle.DecimalPlaces = 2
        Me.numRecpAngle.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numRecpAngle.Location = New System.Drawing.Point(32, 40)
        Me.numRecpAngle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.numRecpAngle.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.numRecpAngle.Name = "numRecpAngle"
        Me.numRecpAngle.Size = New System.Drawing.Size(88, 29)
        Me.numRecpAngle.TabIndex = 1
        Me.numRecpAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numRecpAngle.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(128, 48)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 16)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "[deg]"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(16, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(144, 16)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "1x1 Unit Vector Angle"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(304, 88)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 16)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "[1/nm]"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(104, 24)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(64, 16)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Orientation"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(184, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(128, 16)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "(Wood's Notation)"
        '
        'cmbWood
        '
        Me.cmbWood.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbWood.Location = New System.Drawing.Point(184, 40)
        Me.cmbWood.Name = "cmbWood"
        Me.cmbWood.Size = New System.Drawing.Size(184, 24)
        Me.cmbWood.TabIndex = 5
        '
        'cmbOrientation
        '
        Me.cmbOrientation.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbOrientation.Location = New System.Drawing.Point(104, 40)
        Me.cmbOrientation.Name = "cmbOrientation"
        Me.cmbOrientation.Size = New System.Drawing.Size(72, 24)
        Me.cmbOrientation.TabIndex = 3
        '
        'cmbBulkMaterial
        '
        Me.cmbBulkMaterial.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbBulkMaterial.Location = New System.Drawing.Point(24, 40)
        Me.cmbBulkMaterial.Name = "cmbBulkMaterial"
        Me.cmbBulkMaterial.Size = New System.Drawing.Size(72, 24)
        Me.cmbBulkMaterial.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(24, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 16)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Bulk Material"
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Location = New System.Drawing.Point(96, 72)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(64, 23)
        Me.btnDelete.TabIndex = 7
        Me.btnDelete.Text = "Delete"
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(536, 504)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(64, 23)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "Close"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(32, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 16)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "A"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(184, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 16)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "+"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(64, 240)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 16)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "="
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(48, 248)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 16)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "s"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(184, 240)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 16)
        Me.Label23.TabIndex = 34
        Me.Label23.Text = "+"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(160, 240)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 16)
        Me.Label25.TabIndex = 32
        Me.Label25.Text = "A"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(176, 232)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(16, 16)
        Me.Label26.TabIndex = 33
        Me.Label26.Text = "*"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(272, 240)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(16, 16)
        Me.Label28.TabIndex = 37
        Me.Label28.Text = "B"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(288, 232)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(16, 16)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "*"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(176, 48)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 16)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "A"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(192, 40)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(16, 16)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "*"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(24, 136)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(360, 352)
        Me.TabControl1.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnRealReg)
        Me.TabPage1.Controls.Add(Me.Label59)
        Me.TabPage1.Controls.Add(Me.numRealBsA)
        Me.TabPage1.Controls.Add(Me.numRealBsB)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.Label50)
        Me.TabPage1.Controls.Add(Me.numRealAngle)
        Me.TabPage1.Controls.Add(Me.Label52)
        Me.TabPage1.Controls.Add(Me.numRealALength)
        Me.TabPage1.Controls.Add(Me.numRealAsA)
        Me.TabPage1.Controls.Add(Me.Label53)
        Me.TabPage1.Controls.Add(Me.Label54)
        Me.TabPage1.Controls.Add(Me.Label55)
        Me.TabPage1.Controls.Add(Me.Label56)
        Me.TabPage1.Controls.Add(Me.Label58)
        Me.TabPage1.Controls.Add(Me.Label60)
        Me.TabPage1.Controls.Add(Me.numRealBLength)
        Me.TabPage1.Controls.Add(Me.Label63)
        Me.TabPage1.Controls.Add(Me.Label64)
        Me.TabPage1.Controls.Add(Me.numRealAsB)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(352, 327)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Real"
        '
        'btnRealReg
        '
        Me.btnRealReg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRealReg.Location = New System.Drawing.Point(272, 296)
        Me.btnRealReg.Name = "btnRealReg"
        Me.btnRealReg.Size = New System.Drawing.Size(72, 23)
        Me.btnRealReg.TabIndex = 14
        Me.btnRealReg.Text = "Normalize"
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label59.Location = New System.Drawing.Point(184, 168)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(16, 16)
        Me.Label59.TabIndex = 16
        Me.Label59.Text = "+"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numRealBsA
        '
        Me.numRealBsA.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numRealBsA.Location = New System.Drawing.Point(88, 232)
        Me.numRealBsA.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numRealBsA.Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
        Me.numRealBsA.Name = "numRealBsA"
        Me.numRealBsA.Size = New System.Drawing.Size(72, 29)
        Me.numRealBsA.TabIndex = 12
        Me.numRealBsA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numRealBsB
        '
        Me.numRealBsB.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numRealBsB.Location = New System.Drawing.Point(200, 232)
        Me.numRealBsB.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numRealBsB.Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
        Me.numRealBsB.Name = "numRealBsB"
        Me.numRealBsB.Size = New System.Drawing.Size(72, 29)
        Me.numRealBsB.TabIndex = 13
        Me.numRealBsB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numRealBsB.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.Location = New System.Drawing.Point(272, 240)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(16, 16)
        Me.Label38.TabIndex = 26
        Me.Label38.Text = "B"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.Location = New System.Drawing.Point(64, 168)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(16, 16)
        Me.Label39.TabIndex = 13
        Me.Label39.Text = "="
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.Location = New System.Drawing.Point(64, 240)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(16, 16)
        Me.Label41.TabIndex = 21
        Me.Label41.Text = "="
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(48, 248)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(16, 16)
        Me.Label42.TabIndex = 20
        Me.Label42.Text = "s"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label43.Location = New System.Drawing.Point(32, 240)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(16, 16)
        Me.Label43.TabIndex = 11
        Me.Label43.Text = "B"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label45.Location = New System.Drawing.Point(32, 168)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(16, 16)
        Me.Label45.TabIndex = 8
        Me.Label45.Text = "A"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label46.Location = New System.Drawing.Point(184, 240)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(16, 16)
        Me.Label46.TabIndex = 24
        Me.Label46.Text = "+"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.Location = New System.Drawing.Point(160, 240)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(16, 16)
        Me.Label47.TabIndex = 23
        Me.Label47.Text = "A"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(48, 176)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(16, 16)
        Me.Label49.TabIndex = 12
        Me.Label49.Text = "s"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label50.Location = New System.Drawing.Point(160, 168)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(16, 16)
        Me.Label50.TabIndex = 15
        Me.Label50.Text = "A"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numRealAngle
        '
        Me.numRealAngle.DecimalPlaces = 2
        Me.numRealAngle.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numRealAngle.Location = New System.Drawing.Point(32, 40)
        Me.numRealAngle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.numRealAngle.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.numRealAngle.Name = "numRealAngle"
        Me.numRealAngle.Size = New System.Drawing.Size(88, 29)
        Me.numRealAngle.TabIndex = 1
        Me.numRealAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numRealAngle.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(160, 16)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(144, 16)
        Me.Label52.TabIndex = 2
        Me.Label52.Text = "1x1 Unit Vector Length"
        '
        'numRealALength
        '
        Me.numRealALength.DecimalPlaces = 3
        Me.numRealALength.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numRealALength.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numRealALength.Location = New System.Drawing.Point(208, 40)
        Me.numRealALength.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numRealALength.Name = "numRealALength"
        Me.numRealALength.Size = New System.Drawing.Size(88, 29)
        Me.numRealALength.TabIndex = 4
        Me.numRealALength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numRealALength.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numRealAsA
        '
        Me.numRealAsA.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numRealAsA.Location = New System.Drawing.Point(88, 160)
        Me.numRealAsA.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numRealAsA.Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
        Me.numRealAsA.Name = "numRealAsA"
        Me.numRealAsA.Size = New System.Drawing.Size(72, 29)
        Me.numRealAsA.TabIndex = 9
        Me.numRealAsA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numRealAsA.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(16, 120)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(128, 16)
        Me.Label53.TabIndex = 7
        Me.Label53.Text = "Surface Unit Vector"
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(304, 88)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(32, 16)
        Me.Label54.TabIndex = 6
        Me.Label54.Text = "[nm]"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(16, 16)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(144, 16)
        Me.Label55.TabIndex = 0
        Me.Label55.Text = "1x1 Unit Vector Angle"
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(128, 48)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(32, 16)
        Me.Label56.TabIndex = 9
        Me.Label56.Text = "[deg]"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label58.Location = New System.Drawing.Point(272, 168)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(16, 16)
        Me.Label58.TabIndex = 18
        Me.Label58.Text = "B"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(304, 48)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(32, 16)
        Me.Label60.TabIndex = 3
        Me.Label60.Text = "[nm]"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numRealBLength
        '
        Me.numRealBLength.DecimalPlaces = 3
        Me.numRealBLength.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numRealBLength.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numRealBLength.Location = New System.Drawing.Point(208, 80)
        Me.numRealBLength.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numRealBLength.Name = "numRealBLength"
        Me.numRealBLength.Size = New System.Drawing.Size(88, 29)
        Me.numRealBLength.TabIndex = 6
        Me.numRealBLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numRealBLength.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label63
        '
        Me.Label63.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(176, 48)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(16, 16)
        Me.Label63.TabIndex = 3
        Me.Label63.Text = "A"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label64
        '
        Me.Label64.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(176, 88)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(16, 16)
        Me.Label64.TabIndex = 5
        Me.Label64.Text = "B"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numRealAsB
        '
        Me.numRealAsB.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numRealAsB.Location = New System.Drawing.Point(200, 160)
        Me.numRealAsB.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numRealAsB.Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
        Me.numRealAsB.Name = "numRealAsB"
        Me.numRealAsB.Size = New System.Drawing.Size(72, 29)
        Me.numRealAsB.TabIndex = 10
        Me.numRealAsB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnRecpReg)
        Me.TabPage2.Controls.Add(Me.txtRecpBase)
        Me.TabPage2.Controls.Add(Me.numRecpBsA)
        Me.TabPage2.Controls.Add(Me.numRecpBsB)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.numRecpAngle)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.numRecpALength)
        Me.TabPage2.Controls.Add(Me.numRecpAsA)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.numRecpBLength)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.numRecpAsB)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.txtRecpBase2)
        Me.TabPage2.Controls.Add(Me.txtRecpBase3)
        Me.TabPage2.Controls.Add(Me.txtRecpBase4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(352, 327)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Reciprocal"
        '
        'btnRecpReg
        '
        Me.btnRecpReg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRecpReg.Location = New System.Drawing.Point(272, 296)
        Me.btnRecpReg.Name = "btnRecpReg"
        Me.btnRecpReg.Size = New System.Drawing.Size(72, 23)
        Me.btnRecpReg.TabIndex = 11
        Me.btnRecpReg.Text = "Normalize"
        '
        'txtRecpBase
        '
        Me.txtRecpBase.Enabled = False
        Me.txtRecpBase.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRecpBase.Location = New System.Drawing.Point(96, 176)
        Me.txtRecpBase.Name = "txtRecpBase"
        Me.txtRecpBase.Size = New System.Drawing.Size(48, 29)
        Me.txtRecpBase.TabIndex = 38
        Me.txtRecpBase.Text = "1"
        Me.txtRecpBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(160, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 16)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "A"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(176, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "*"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(272, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 16)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "B"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(288, 160)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 16)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "*"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(48, 176)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 16)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "s"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(32, 240)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 16)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "B"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(48, 160)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 16)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "*"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(48, 232)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 16)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "*"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(192, 80)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 16)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "*"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(176, 88)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(16, 16)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = "B"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(64, 168)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(16, 16)
        Me.Label31.TabIndex = 29
        Me.Label31.Text = "="
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRecpBase2
        '
        Me.txtRecpBase2.Enabled = False
        Me.txtRecpBase2.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRecpBase2.Location = New System.Drawing.Point(208, 176)
        Me.txtRecpBase2.Name = "txtRecpBase2"
        Me.txtRecpBase2.Size = New System.Drawing.Size(48, 29)
        Me.txtRecpBase2.TabIndex = 38
        Me.txtRecpBase2.Text = "1"
        Me.txtRecpBase2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRecpBase3
        '
        Me.txtRecpBase3.Enabled = False
        Me.txtRecpBase3.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRecpBase3.Location = New System.Drawing.Point(96, 248)
        Me.txtRecpBase3.Name = "txtRecpBase3"
        Me.txtRecpBase3.Size = New System.Drawing.Size(48, 29)
        Me.txtRecpBase3.TabIndex = 38
        Me.txtRecpBase3.Text = "1"
        Me.txtRecpBase3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRecpBase4
        '
        Me.txtRecpBase4.Enabled = False
        Me.txtRecpBase4.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRecpBase4.Location = New System.Drawing.Point(208, 248)
        Me.txtRecpBase4.Name = "txtRecpBase4"
        Me.txtRecpBase4.Size = New System.Drawing.Size(48, 29)
        Me.txtRecpBase4.TabIndex = 38
        Me.txtRecpBase4.Text = "1"
        Me.txtRecpBase4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.txtComment)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(352, 327)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Other"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Comment"
        '
        'txtComment
        '
        Me.txtComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComment.Location = New System.Drawing.Point(8, 32)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(336, 208)
        Me.txtComment.TabIndex = 1
        Me.txtComment.Text = ""
        '
        'picRealLattice
        '
        Me.picRealLattice.BackColor = System.Drawing.Color.White
        Me.picRealLattice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picRealLattice.Location = New System.Drawing.Point(400, 56)
        Me.picRealLattice.Name = "picRealLattice"
        Me.picRealLattice.Size = New System.Drawing.Size(202, 202)
        Me.picRealLattice.TabIndex = 42
        Me.picRealLattice.TabStop = False
        '
        'picRecpLattice
        '
        Me.picRecpLattice.BackColor = System.Drawing.Color.White
        Me.picRecpLattice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picRecpLattice.Location = New System.Drawing.Point(400, 288)
        Me.picRecpLattice.Name = "picRecpLattice"
        Me.picRecpLattice.Size = New System.Drawing.Size(202, 202)
        Me.picRecpLattice.TabIndex = 43
        Me.picRecpLattice.TabStop = False
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(400, 40)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(144, 16)
        Me.Label34.TabIndex = 9
        Me.Label34.Text = "Real Lattice"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(400, 272)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(144, 16)
        Me.Label36.TabIndex = 10
        Me.Label36.Text = "Reciprocal Lattice"
        '
        'frmSurfaceSetting
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(618, 543)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.picRecpLattice)
        Me.Controls.Add(Me.picRealLattice)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.cmbWood)
        Me.Controls.Add(Me.cmbOrientation)
        Me.Controls.Add(Me.cmbBulkMaterial)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label34)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSurfaceSetting"
        Me.Text = "Surface Setting"
        CType(Me.numRecpBsB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRecpBsA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRecpAsB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRecpAsA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRecpALength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRecpBLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRecpAngle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.numRealBsA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRealBsB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRealAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRealALength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRealAsA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRealBLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRealAsB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl

End Class
