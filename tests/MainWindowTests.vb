''' <summary>The main window's jobs, then the rules they rest on.</summary>
Public Class MainWindowTests
    Inherits FormTest

    ''' <summary>Answers the picture's file dialog with this path, after checking the name it proposes.</summary>
    Private Function SaveAs(path As String, Optional proposed As String = Nothing) As Action
        ' Returns a step for Modal that runs once the file dialog is the newest window. It takes
        ' the first combo box whose text is neither empty nor starts with "Bitmap" as the
        ' file-name box.
        Return Sub()
                   Dim name As ComboBox = Top().Controls.OfType(Of ComboBox)().
                       First(Function(c) c.Text <> "" AndAlso Not c.Text.StartsWith("Bitmap"))
                   ' Tests that only care about the written format pass no proposed name, so the
                   ' name check is skipped.
                   If proposed IsNot Nothing Then Assert.Equal(proposed, name.Text)
                   name.Text = path
                   Press("Save")
               End Sub
    End Function

    ''' <summary>
    ''' Gives the file's first four bytes as hyphen-separated hex, such as "42-4D-..", for comparing
    ''' against a format signature; a file shorter than four bytes makes BitConverter throw.
    ''' </summary>
    Private Shared Function Header(path As String) As String
        Return BitConverter.ToString(IO.File.ReadAllBytes(path), 0, 4)
    End Function

    <Fact>
    Public Sub Start_shows_the_default_surface_with_the_library_in_the_lists()
        ' FormTest's constructor has deleted Settings.xml, so every value checked below is a
        ' built-in default.
        Start()
        Assert.Equal("RHEED Patern Simulator", Main.Text)
        Assert.Equal({"Si"}, Main.cmbBulkMaterial.Items.Cast(Of String)())
        Assert.Equal({"111", "001"}, Main.cmbOrientation.Items.Cast(Of String)())
        Assert.Equal({"1x1", "7x7", "/3x/3-R30"}, Main.cmbWood.Items.Cast(Of String)())
        Assert.Equal("Si 111 1x1", Main.cmbBulkMaterial.Text & " " & Main.cmbOrientation.Text & " " & Main.cmbWood.Text)
        Assert.StartsWith("Unreconstructed Si(111)", Main.txtComment.Text)
        Assert.Equal({15D, 2.6D, 20D, 50D}, {Main.numElectronEnergy.Value, Main.numBeemAngle.Value,
                                          Main.numScreenDistance.Value, Main.numImageScale.Value})
        Assert.True(Count(Main.picRHEED.Image, Color.GreenYellow) > 0)
        Assert.True(Count(Main.picReciprocalLattice.Image, Color.Purple) > 0)
    End Sub

    <Fact>
    Public Sub Each_beam_setting_redraws_the_pattern_and_the_beam_angle_moves_the_beam_spot()
        Start()
        ' At 2.6 degrees, 20 cm and zoom 50 the beam spot is centred about 45 px below the horizon (row 250).
        Assert.Equal(Color.GreenYellow.ToArgb(), CType(Main.picRHEED.Image, Bitmap).GetPixel(250, 295).ToArgb())
        ' Each box gets a new value and the whole pattern must change pixel by pixel. The beam
        ' angle goes to 1 and the others to 30, so after the loop the screen distance and zoom are
        ' both 30, giving the 900 px used below.
        For Each box As NumericUpDown In {Main.numElectronEnergy, Main.numBeemAngle, Main.numScreenDistance, Main.numImageScale}
            Dim before As Integer() = Pixels(Main.picRHEED.Image)
            box.Value = If(box Is Main.numBeemAngle, 1D, 30D)
            Assert.NotEqual(before, Pixels(Main.picRHEED.Image))
        Next
        ' 1 degree at 30 cm and zoom 30: tan(1 deg) x 900 px is about 16 px.
        Dim bmp As Bitmap = Main.picRHEED.Image
        Assert.Equal(Color.GreenYellow.ToArgb(), bmp.GetPixel(250, 266).ToArgb())
        ' The old spot position must now be black, which shows the spot moved rather than a second
        ' spot being drawn.
        Assert.Equal(Color.Black.ToArgb(), bmp.GetPixel(250, 295).ToArgb())
    End Sub

    <Fact>
    Public Sub Sample_angle_turns_both_pictures_and_wraps_past_either_end()
        Start()
        Dim rheed As Integer() = Pixels(Main.picRHEED.Image), lattice As Integer() = Pixels(Main.picReciprocalLattice.Image)
        Main.numSampleAngle.Value = 15
        Assert.NotEqual(rheed, Pixels(Main.picRHEED.Image))
        Assert.NotEqual(lattice, Pixels(Main.picReciprocalLattice.Image))

        ' The control treats 180 and -179 as neighbours, so one step past either end lands on the
        ' other end.
        Main.numSampleAngle.Value = 180
        Main.numSampleAngle.UpButton()
        Assert.Equal(-179D, Main.numSampleAngle.Value)
        Main.numSampleAngle.Value = -179
        Main.numSampleAngle.DownButton()
        Assert.Equal(180D, Main.numSampleAngle.Value)
    End Sub

    <Fact>
    Public Sub Choosing_a_surface_fills_the_next_list_and_recomputes()
        Start()
        ' Choosing an orientation refills the notation list but selects nothing, so the test must
        ' pick 2x1 itself before the comment and domain boxes change.
        Main.cmbOrientation.SelectedItem = "001"
        Assert.Equal({"2x1"}, Main.cmbWood.Items.Cast(Of String)())
        Assert.Equal("", Main.cmbWood.Text)
        Main.cmbWood.SelectedItem = "2x1"
        Assert.StartsWith("Dimer-row reconstruction of Si(001)", Main.txtComment.Text)
        ' Si(001) 2x1 sits on a mesh with a 90 degree angle and equal lengths, so the C4 and sigma
        ' boxes are enabled and C3 is not, matching the second rule row below.
        Assert.Equal({False, True, True}, {Main.chkC3.Enabled, Main.chkC4.Enabled, Main.chkSigma.Enabled})
        ' Red pixels are taken as superstructure spots, so any red shows the 2x1 spots are drawn.
        Assert.True(Count(Main.picReciprocalLattice.Image, Color.Red) > 0)
    End Sub

    <Fact>
    Public Sub Checking_a_domain_box_adds_the_rotated_domain_to_both_pictures()
        Start()
        Main.cmbOrientation.SelectedItem = "001"
        Main.cmbWood.SelectedItem = "2x1"
        Dim rheed As Integer() = Pixels(Main.picRHEED.Image)
        Dim spots As Integer = Count(Main.picReciprocalLattice.Image, Color.Red)
        ' Adding the rotated domain must add red spots and also change the pattern.
        Main.chkC4.Checked = True
        Assert.True(Count(Main.picReciprocalLattice.Image, Color.Red) > spots)
        Assert.NotEqual(rheed, Pixels(Main.picRHEED.Image))
    End Sub

    <Fact>
    Public Sub Save_writes_both_files_and_the_next_start_restores_them()
        Start()
        Main.numElectronEnergy.Value = 20
        Main.cmbWood.SelectedItem = "7x7"
        Main.btnSave.PerformClick()
        ' Saving the current setting must leave the surface library file byte for byte as shipped.
        Assert.Equal(Shipped, IO.File.ReadAllText(Beside("Surface.xml")))
        Main.Close()

        ' Settings.xml is deleted only when the test object is built, so this second start reads
        ' what Save wrote.
        Start()
        Assert.Equal(20D, Main.numElectronEnergy.Value)
        Assert.Equal("7x7", Main.cmbWood.Text)
        Assert.StartsWith("Dimer-adatom", Main.txtComment.Text)
    End Sub

    <Fact>
    Public Sub Save_under_the_pattern_writes_it_under_the_proposed_name_as_png()
        ' The file sits beside the program and is deleted in Finally, even if an assertion fails,
        ' so later tests do not see it.
        Dim file As String = Beside("pattern.png")
        Start()
        Main.cmbWood.SelectedItem = "/3x/3-R30"
        Try
            ' The proposed name is built from material, orientation and notation, with each "/3"
            ' written as "root3": Si, 111 and /3x/3-R30 become "Si(111)root3xroot3-R30".
            Modal(AddressOf Main.btnSaveRHEED.PerformClick, SaveAs(file, "Si(111)root3xroot3-R30"))
            Assert.Equal("89-50-4E-47", Header(file))
            Using saved As New Bitmap(file)
                ' A PNG read back must match the shown picture exactly, pixel for pixel.
                Assert.Equal(Pixels(Main.picRHEED.Image), Pixels(saved))
            End Using
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub Save_under_the_reciprocal_lattice_writes_it_as_jpeg()
        ' The upper-case extension must still select JPEG.
        Dim file As String = Beside("lattice.JPG")
        Start()
        Try
            Modal(AddressOf Main.btnSaveLEED.PerformClick, SaveAs(file, "Si(111)1x1"))
            ' Only the first three bytes, eight characters of hex, are compared.
            Assert.Equal("FF-D8-FF", Header(file).Substring(0, 8))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub About_opens_the_about_box_and_OK_closes_it()
        Start()
        Modal(AddressOf Main.btnAbout.PerformClick,
              Sub()
                  Assert.IsType(Of frmAbout)(Top())
                  Assert.NotNull(Find(Of Label)(Top(), "RHEED Patern Simulator"))
                  ' The label must read "Version " plus the version of the assembly that holds
                  ' frmRHEED, the same text frmAbout's Load builds.
                  Assert.NotNull(Find(Of Label)(Top(), "Version " & GetType(frmRHEED).Assembly.GetName().Version.ToString()))
                  Press("OK")
              End Sub)
        ' After OK, no about box may be left among the open forms.
        Assert.Empty(Application.OpenForms.OfType(Of frmAbout)())
    End Sub

    <Fact>
    Public Sub Close_ends_the_main_window()
        Start()
        Main.btnClose.PerformClick()
        Assert.True(Main.IsDisposed)
        Assert.Empty(Application.OpenForms.OfType(Of frmRHEED)())
    End Sub

    ' The rules.

    <Theory>
    <InlineData(120, 2.6044, 2.6044, True, False, True)>
    <InlineData(90, 2.6044, 2.6044, False, True, True)>
    <InlineData(90, 2.6044, 3.0, False, False, True)>
    <InlineData(100, 2.6044, 2.6044, False, False, True)>
    <InlineData(120, 2.6044, 3.0, False, False, False)>
    Public Sub Net_type_decides_which_domain_boxes_are_enabled(angle As Double, lengthA As Double, lengthB As Double,
                                                             c3 As Boolean, c4 As Boolean, sigma As Boolean)
        ' The Settings.xml written here holds an identity matrix, so only the mesh angle and
        ' lengths decide which boxes are enabled.
        StartWith(angle, lengthA, lengthB, 1, 0, 0, 1)
        Assert.Equal({c3, c4, sigma}, {Main.chkC3.Enabled, Main.chkC4.Enabled, Main.chkSigma.Enabled})
    End Sub

    <Fact>
    Public Sub C3_adds_the_rotated_domains_of_a_2x1_cell_on_the_hexagonal_mesh()
        ' A 2x1 cell on the 120 degree mesh with equal lengths, where the C3 box is enabled.
        StartWith(120, 2.6044, 2.6044, 2, 0, 0, 1)
        Dim spots As Integer = Count(Main.picReciprocalLattice.Image, Color.Red)
        Main.chkC3.Checked = True
        Assert.True(Count(Main.picReciprocalLattice.Image, Color.Red) > spots)
    End Sub

    <Fact>
    Public Sub A_superstructure_adds_its_fractional_spots()
        Start()
        Dim spots As New List(Of Integer)
        For Each notation As String In {"1x1", "/3x/3-R30", "7x7"}
            Main.cmbWood.SelectedItem = notation
            spots.Add(Count(Main.picReciprocalLattice.Image, Color.Red))
        Next
        ' 1x1 adds no fractional spots. /3x/3-R30 must draw some, and 7x7 must draw more.
        Assert.Equal(0, spots(0))
        Assert.True(spots(1) > 0 AndAlso spots(2) > spots(1))
    End Sub

    <Fact>
    Public Sub A_superstructure_matrix_of_either_handedness_gives_its_spots()
        ' The matrices (1,1,-1,1) and (1,1,1,-1) have determinants 2 and -2. Both must give the
        ' same non-zero spot count.
        StartWith(90, 2.6044, 2.6044, 1, 1, -1, 1)
        Dim spots As Integer = Count(Main.picReciprocalLattice.Image, Color.Red)
        ' StartWith builds a new frmRHEED, so the first window is closed first.
        Main.Close()
        StartWith(90, 2.6044, 2.6044, 1, 1, 1, -1)
        Assert.True(spots > 0)
        Assert.Equal(spots, Count(Main.picReciprocalLattice.Image, Color.Red))
    End Sub

    <Theory>
    <InlineData(100, 100, "1cm")>
    <InlineData(25, 50, "2cm")>
    <InlineData(15, 75, "5cm")>
    <InlineData(200, 100, "0.5cm")>
    Public Sub Scale_bar_rounds_to_1_2_or_5_units(zoom As Integer, length As Integer, label As String)
        ' In each row the bar length in pixels is the zoom times the chosen unit: zoom 25 gives 2
        ' cm at 50 px, zoom 15 gives 5 cm at 75 px, and zoom 200 gives 0.5 cm at 100 px.
        Start()
        Main.numImageScale.Value = zoom
        Dim bmp As Bitmap = Main.picRHEED.Image
        ' The red run in the strip of rows 270 to 278 may be one pixel longer than expected.
        Assert.InRange(Count(bmp, Color.Red, New Rectangle(0, 270, 500, 9)), length, length + 1)
        Dim area As New Rectangle(150, 280, 100, 20)
        ' The label is drawn again in the same font, colour and area on black, and the two crops
        ' must match exactly.
        Using expected As New Bitmap(500, 300), gr As Graphics = Graphics.FromImage(expected)
            gr.Clear(Color.Black)
            gr.DrawString(label, New Font(FontFamily.GenericSansSerif, 10, GraphicsUnit.Pixel), Brushes.Red, area)
            Assert.Equal(Pixels(expected.Clone(area, expected.PixelFormat)), Pixels(bmp.Clone(area, bmp.PixelFormat)))
        End Using
    End Sub

    <Fact>
    Public Sub Picture_format_follows_the_extension_and_is_BMP_otherwise()
        Start()
        ' .bmp and .gif must start with their own signatures, while the unknown .dat extension
        ' must fall back to the BMP signature.
        For Each kind As String() In {({"a.bmp", "42-4D"}), ({"b.gif", "47-49-46"}), ({"c.dat", "42-4D"})}
            Dim file As String = Beside(kind(0))
            Try
                Modal(AddressOf Main.btnSaveRHEED.PerformClick, SaveAs(file))
                Assert.StartsWith(kind(1), Header(file))
            Finally
                IO.File.Delete(file)
            End Try
        Next
    End Sub

    <Fact>
    Public Sub A_broken_Settings_xml_is_reported_and_the_defaults_are_used()
        ' Start's step expects a box titled "Error" and answers it with OK. Dispose deletes the
        ' broken file afterwards.
        IO.File.WriteAllText(Beside("Settings.xml"), "not xml")
        Start(Sub()
                  Assert.Equal("Error", Top().Text)
                  Press("OK")
              End Sub)
        Assert.Equal("Si 111 1x1", Main.cmbBulkMaterial.Text & " " & Main.cmbOrientation.Text & " " & Main.cmbWood.Text)
        Assert.Equal(15D, Main.numElectronEnergy.Value)
    End Sub
End Class
