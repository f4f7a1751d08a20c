Partial Class frmRHEED
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents picRHEED As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents picReciprocalLattice As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents numElectronEnergy As System.Windows.Forms.NumericUpDown
    Friend WithEvents numBeemAngle As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSurface As System.Windows.Forms.Button
    Friend WithEvents numSampleAngle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents numScreenDistance As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents numImageScale As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbOrientation As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBulkMaterial As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWood As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents chkC3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSigma As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chkC4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnSaveRHEED As System.Windows.Forms.Button
    Friend WithEvents btnSaveLEED As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.picRHEED = New System.Windows.Forms.PictureBox
        Me.numElectronEnergy = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.picReciprocalLattice = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.numBeemAngle = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.numSampleAngle = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.numScreenDistance = New System.Windows.Forms.NumericUpDown
        Me.Label20 = New System.Windows.Forms.Label
        Me.numImageScale = New System.Windows.Forms.NumericUpDown
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.cmbWood = New System.Windows.Forms.ComboBox
        Me.cmbOrientation = New System.Windows.Forms.ComboBox
        Me.cmbBulkMaterial = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.chkC3 = New System.Windows.Forms.CheckBox
        Me.chkSigma = New System.Windows.Forms.CheckBox
        Me.chkC4 = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.btnAbout = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSurface = New System.Windows.Forms.Button
        Me.btnSaveRHEED = New System.Windows.Forms.Button
        Me.btnSaveLEED = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        CType(Me.numElectronEnergy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBeemAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSampleAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numScreenDistance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numImageScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picRHEED
        '
        Me.picRHEED.BackColor = System.Drawing.Color.White
        Me.picRHEED.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picRHEED.Location = New System.Drawing.Point(16, 64)
        Me.picRHEED.Name = "picRHEED"
        Me.picRHEED.Size = New System.Drawing.Size(502, 302)
        Me.picRHEED.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picRHEED.TabIndex = 0
        Me.picRHEED.TabStop = False
        '
        'numElectronEnergy
        '
        Me.numElectronEnergy.DecimalPlaces = 1
        Me.numElectronEnergy.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numElectronEnergy.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numElectronEnergy.Location = New System.Drawing.Point(16, 440)
        Me.numElectronEnergy.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numElectronEnergy.Name = "numElectronEnergy"
        Me.numElectronEnergy.Size = New System.Drawing.Size(72, 23)
        Me.numElectronEnergy.TabIndex = 15
        Me.numElectronEnergy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numElectronEnergy.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 424)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Electron Energy"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(88, 448)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "[keV]"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picReciprocalLattice
        '
        Me.picReciprocalLattice.BackColor = System.Drawing.Color.White
        Me.picReciprocalLattice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picReciprocalLattice.Location = New System.Drawing.Point(529, 164)
        Me.picReciprocalLattice.Name = "picReciprocalLattice"
        Me.picReciprocalLattice.Size = New System.Drawing.Size(202, 202)
        Me.picReciprocalLattice.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picReciprocalLattice.TabIndex = 14
        Me.picReciprocalLattice.TabStop = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(232, 448)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 16)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "[deg]"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(160, 424)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 16)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Beem Angle"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numBeemAngle
        '
        Me.numBeemAngle.DecimalPlaces = 1
        Me.numBeemAngle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numBeemAngle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numBeemAngle.Location = New System.Drawing.Point(160, 440)
        Me.numBeemAngle.Maximum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.numBeemAngle.Name = "numBeemAngle"
        Me.numBeemAngle.Size = New System.Drawing.Size(72, 23)
        Me.numBeemAngle.TabIndex = 18
        Me.numBeemAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numBeemAngle.Value = New Decimal(New Integer() {26, 0, 0, 65536})
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(232, 400)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 16)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "[deg]"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(160, 376)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(136, 16)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Sample Angle"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numSampleAngle
        '
        Me.numSampleAngle.DecimalPlaces = 1
        Me.numSampleAngle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numSampleAngle.Location = New System.Drawing.Point(160, 392)
        Me.numSampleAngle.Maximum = New Decimal(New Integer() {181, 0, 0, 0})
        Me.numSampleAngle.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.numSampleAngle.Name = "numSampleAngle"
        Me.numSampleAngle.Size = New System.Drawing.Size(72, 23)
        Me.numSampleAngle.TabIndex = 12
        Me.numSampleAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 472)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Screen Distance"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(88, 496)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "[cm]"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numScreenDistance
        '
        Me.numScreenDistance.DecimalPlaces = 1
        Me.numScreenDistance.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numScreenDistance.Location = New System.Drawing.Point(16, 488)
        Me.numScreenDistance.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numScreenDistance.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numScreenDistance.Name = "numScreenDistance"
        Me.numScreenDistance.Size = New System.Drawing.Size(72, 23)
        Me.numScreenDistance.TabIndex = 21
        Me.numScreenDistance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numScreenDistance.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(160, 472)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(104, 16)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "Zoom"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numImageScale
        '
        Me.numImageScale.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numImageScale.Location = New System.Drawing.Point(160, 488)
        Me.numImageScale.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numImageScale.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numImageScale.Name = "numImageScale"
        Me.numImageScale.Size = New System.Drawing.Size(72, 23)
        Me.numImageScale.TabIndex = 24
        Me.numImageScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numImageScale.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'txtComment
        '
        Me.txtComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComment.Enabled = False
        Me.txtComment.Location = New System.Drawing.Point(531, 64)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(200, 88)
        Me.txtComment.TabIndex = 6
        Me.txtComment.Text = ""
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(176, 16)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(128, 16)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "(Wood's Notation)"
        '
        'cmbWood
        '
        Me.cmbWood.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbWood.Location = New System.Drawing.Point(176, 32)
        Me.cmbWood.Name = "cmbWood"
        Me.cmbWood.Size = New System.Drawing.Size(208, 24)
        Me.cmbWood.TabIndex = 5
        '
        'cmbOrientation
        '
        Me.cmbOrientation.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbOrientation.Location = New System.Drawing.Point(96, 32)
        Me.cmbOrientation.Name = "cmbOrientation"
        Me.cmbOrientation.Size = New System.Drawing.Size(72, 24)
        Me.cmbOrientation.TabIndex = 3
        '
        'cmbBulkMaterial
        '
        Me.cmbBulkMaterial.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbBulkMaterial.Location = New System.Drawing.Point(16, 32)
        Me.cmbBulkMaterial.Name = "cmbBulkMaterial"
        Me.cmbBulkMaterial.Size = New System.Drawing.Size(72, 24)
        Me.cmbBulkMaterial.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(16, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 16)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Bulk Material"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(96, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(64, 16)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Orientation"
        '
        'chkC3
        '
        Me.chkC3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkC3.Location = New System.Drawing.Point(16, 392)
        Me.chkC3.Name = "chkC3"
        Me.chkC3.Size = New System.Drawing.Size(48, 24)
        Me.chkC3.TabIndex = 8
        Me.chkC3.Text = "C3"
        '
        'chkSigma
        '
        Me.chkSigma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSigma.Location = New System.Drawing.Point(112, 392)
        Me.chkSigma.Name = "chkSigma"
        Me.chkSigma.Size = New System.Drawing.Size(48, 24)
        Me.chkSigma.TabIndex = 10
        Me.chkSigma.Text = "σ"
        '
        'chkC4
        '
        Me.chkC4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkC4.Location = New System.Drawing.Point(64, 392)
        Me.chkC4.Name = "chkC4"
        Me.chkC4.Size = New System.Drawing.Size(48, 24)
        Me.chkC4.TabIndex = 9
        Me.chkC4.Text = "C4"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(16, 376)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(136, 16)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "Multi Domain"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAbout
        '
        Me.btnAbout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAbout.Location = New System.Drawing.Point(416, 488)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.TabIndex = 25
        Me.btnAbout.Text = "About"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(576, 488)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.TabIndex = 27
        Me.btnSave.Text = "Save"
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(656, 488)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 28
        Me.btnClose.Text = "Close"
        '
        'btnSurface
        '
        Me.btnSurface.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSurface.Location = New System.Drawing.Point(496, 488)
        Me.btnSurface.Name = "btnSurface"
        Me.btnSurface.TabIndex = 26
        Me.btnSurface.Text = "Surface"
        '
        'btnSaveRHEED
        '
        Me.btnSaveRHEED.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveRHEED.Location = New System.Drawing.Point(443, 368)
        Me.btnSaveRHEED.Name = "btnSaveRHEED"
        Me.btnSaveRHEED.TabIndex = 29
        Me.btnSaveRHEED.Text = "Save"
        '
        'btnSaveLEED
        '
        Me.btnSaveLEED.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveLEED.Location = New System.Drawing.Point(656, 368)
        Me.btnSaveLEED.Name = "btnSaveLEED"
        Me.btnSaveLEED.TabIndex = 30
        Me.btnSaveLEED.Text = "Save"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "BMP"
        Me.SaveFileDialog1.Filter = "Bitmap(*.BMP)|*.BMP|Jpeg(*.JPG)|*.JPG|Gif(*.GIF)|*.GIF|PNG(*.PNG)|*.PNG"
        Me.SaveFileDialog1.Title = "Save Image"
        '
        'frmRHEED
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(744, 525)
        Me.Controls.Add(Me.btnSaveLEED)
        Me.Controls.Add(Me.btnSaveRHEED)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.picReciprocalLattice)
        Me.Controls.Add(Me.picRHEED)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.numSampleAngle)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.numImageScale)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.chkC3)
        Me.Controls.Add(Me.chkSigma)
        Me.Controls.Add(Me.chkC4)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.cmbWood)
        Me.Controls.Add(Me.cmbOrientation)
        Me.Controls.Add(Me.cmbBulkMaterial)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.numElectronEnergy)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.numBeemAngle)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.numScreenDistance)
        Me.Controls.Add(Me.btnSurface)
        Me.MaximizeBox = False
        Me.Name = "frmRHEED"
        Me.Text = "RHEED Patern Simulator"
        CType(Me.numElectronEnergy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBeemAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSampleAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numScreenDistance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numImageScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
