''' <summary>
''' The Surface Setting dialog's jobs, opened as the program opens it (the main window's Surface button), then the
''' rules they rest on.
''' </summary>
Public Class SurfaceSettingTests
    Inherits FormTest

    ''' <summary>
    ''' Single throws unless exactly one dialog is open, so this is used only inside steps run while
    ''' the dialog is up.
    ''' </summary>
    Private Shared ReadOnly Property D As frmSurfaceSetting
        Get
            Return Application.OpenForms.OfType(Of frmSurfaceSetting)().Single()
        End Get
    End Property

    ''' <summary>Starts the program, chooses this notation of Si(111) and works the dialog with steps.</summary>
    Private Sub OpenDialog(notation As String, ParamArray steps() As Action)
        Start()
        Main.cmbWood.SelectedItem = notation
        ' The first step runs in the dialog itself. Each later step answers the next modal box
        ' that the dialog opens.
        Modal(AddressOf Main.btnSurface.PerformClick, steps)
    End Sub

    Private Shared Function Matrix(real As Boolean) As Decimal()
        ' Values run row by row: AsA, AsB, BsA, BsB.
        If real Then Return {D.numRealAsA.Value, D.numRealAsB.Value, D.numRealBsA.Value, D.numRealBsB.Value}
        Return {D.numRecpAsA.Value, D.numRecpAsB.Value, D.numRecpBsA.Value, D.numRecpBsB.Value}
    End Function

    Private Function Notations() As String()
        ' Reads the main window's collection directly, so edits made by the dialog show up before
        ' it closes.
        Return Main._surfacecollection.Cast(Of frmRHEED.Surface)().Select(Function(s) s.WoodsNotation).ToArray()
    End Function

    Private Shared Sub Answer(button As String)
        ' Makes sure a message box, not the dialog, is on top before the button is pressed.
        Assert.IsNotType(Of frmSurfaceSetting)(Top())
        Press(button)
    End Sub

    <Fact>
    Public Sub Open_shows_the_current_surface_and_both_drawings()
        OpenDialog("/3x/3-R30",
            Sub()
                Assert.Equal("Si 111 /3x/3-R30", D.cmbBulkMaterial.Text & " " & D.cmbOrientation.Text & " " & D.cmbWood.Text)
                Assert.Equal({120D, 2.6044D, 2.6044D}, {D.numRealAngle.Value, D.numRealALength.Value, D.numRealBLength.Value})
                Assert.Equal({2D, 1D, -1D, 1D}, Matrix(True))
                ' The reciprocal angle is 180 minus the real angle, and the length is 1/2.6044,
                ' about 0.384.
                Assert.Equal({60D, 0.384D, 0.384D}, {D.numRecpAngle.Value, Math.Round(D.numRecpALength.Value, 3), Math.Round(D.numRecpBLength.Value, 3)})
                Assert.StartsWith("Root-3", D.txtComment.Text)
                Assert.True(Count(D.picRealLattice.Image, Color.Red) > 0)
                Assert.True(Count(D.picRecpLattice.Image, Color.Red) > 0)
                D.btnClose.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub Editing_a_real_box_recomputes_the_reciprocal_and_redraws()
        OpenDialog("1x1",
            Sub()
                Dim drawing As Integer() = Pixels(D.picRealLattice.Image)
                ' BsB keeps 1 from 1x1, so the real matrix becomes (2,1,-1,1) with determinant 3.
                D.numRealAsA.Value = 2 : D.numRealAsB.Value = 1 : D.numRealBsA.Value = -1
                Assert.NotEqual(drawing, Pixels(D.picRealLattice.Image))
                ' The reciprocal matrix is the inverse transpose kept as integers over the
                ' determinant: the inverse of (2,1,-1,1) is (1,-1,1,2)/3, and its transpose is
                ' (1,1,-1,2) over base 3.
                Assert.Equal({1D, 1D, -1D, 2D}, Matrix(False))
                Assert.Equal({"3", "3", "3", "3"}, {D.txtRecpBase.Text, D.txtRecpBase2.Text, D.txtRecpBase3.Text, D.txtRecpBase4.Text})
                D.numRealAngle.Value = 100 : D.numRealALength.Value = 2
                ' A real angle of 100 gives 180-100 = 80, and a length of 2 gives 1/2 = 0.5. A
                ' real angle of 200 below gives -20.
                Assert.Equal({80D, 0.5D}, {D.numRecpAngle.Value, D.numRecpALength.Value})
                D.numRealAngle.Value = 200
                Assert.Equal(-20D, D.numRecpAngle.Value)
                Assert.True(D.btnSave.Enabled)
                ' The matrix (0,0,-1,1) has determinant 0, and then Save is disabled.
                D.numRealAsA.Value = 0 : D.numRealAsB.Value = 0
                Assert.False(D.btnSave.Enabled)
                D.btnClose.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub Editing_a_reciprocal_box_recomputes_the_real_values_and_redraws()
        OpenDialog("1x1",
            Sub()
                Dim drawing As Integer() = Pixels(D.picRecpLattice.Image)
                ' A reciprocal length of 0.5 gives a real length of 2. A reciprocal matrix
                ' (3,0,0,1) has the inverse transpose (1/3,0,0,1), which times 3 gives the real
                ' matrix (1,0,0,3).
                D.numRecpALength.Value = 0.5D : D.numRecpAngle.Value = 90 : D.numRecpAsA.Value = 3
                Assert.NotEqual(drawing, Pixels(D.picRecpLattice.Image))
                Assert.Equal({90D, 2D}, {D.numRealAngle.Value, D.numRealALength.Value})
                Assert.Equal({1D, 0D, 0D, 3D}, Matrix(True))
                D.numRecpAngle.Value = 200
                Assert.Equal(-20D, D.numRealAngle.Value)
                D.btnClose.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub Normalize_on_either_tab_reduces_the_cell_and_the_matrix()
        OpenDialog("1x1",
            Sub()
                ' A 60 degree mesh must normalize to 120 degrees, while the matrix stays the
                ' identity.
                D.numRealAngle.Value = 60
                D.btnRealReg.PerformClick()
                Assert.Equal(120D, Math.Round(D.numRealAngle.Value, 6))
                Assert.Equal({1D, 0D, 0D, 1D}, Matrix(True))
                ' The matrix (1,0,1,1) is normalized from the reciprocal tab and must also reduce
                ' to the identity.
                D.numRealBsA.Value = 1
                D.TabControl1.SelectedTab = D.TabPage2
                D.btnRecpReg.PerformClick()
                Assert.Equal({1D, 0D, 0D, 1D}, Matrix(True))
                D.btnClose.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub Picking_a_stored_surface_loads_it_into_the_editors()
        OpenDialog("1x1",
            Sub()
                ' Picking a stored notation loads its matrix and comment into the editors.
                D.cmbWood.SelectedItem = "7x7"
                Assert.Equal({7D, 0D, 0D, 7D}, Matrix(True))
                Assert.StartsWith("Dimer-adatom", D.txtComment.Text)
                ' Unlike the main window, the dialog selects 2x1 as soon as 001 is chosen and
                ' loads its 90 degree mesh.
                D.cmbOrientation.SelectedItem = "001"
                Assert.Equal("2x1", D.cmbWood.Text)
                Assert.Equal(90D, D.numRealAngle.Value)
                Assert.Equal({2D, 0D, 0D, 1D}, Matrix(True))
                ' A typed material with no stored surfaces leaves the notation list empty.
                D.cmbBulkMaterial.Text = "Ge"
                D.cmbOrientation.SelectedItem = "111"
                Assert.Empty(D.cmbWood.Items)
                D.btnClose.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub Save_adds_a_new_surface_and_replaces_an_existing_one_after_OK()
        OpenDialog("1x1",
            Sub()
                D.cmbWood.Text = "2x2" : D.numRealAsA.Value = 2 : D.numRealBsB.Value = 2
                ' A new notation is added with no box asking first, since no answer step comes
                ' before the asserts.
                D.btnSave.PerformClick()
                Assert.Equal({"1x1", "7x7", "/3x/3-R30", "2x1", "2x2"}, Notations())
                Assert.Contains("2x2", D.cmbWood.Items.Cast(Of String)())
                D.cmbWood.SelectedItem = "7x7"
                D.txtComment.Text = "changed"
                ' Saving over an existing notation opens a confirmation box. The next step presses
                ' OK, after which the order stays the same and the comment at index 1 is replaced.
                D.btnSave.PerformClick()
            End Sub,
            Sub() Answer("OK"),
            Sub()
                Assert.Equal({"1x1", "7x7", "/3x/3-R30", "2x1", "2x2"}, Notations())
                Assert.Equal("changed", Main._surfacecollection(1).Comment)
                D.btnClose.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub Delete_removes_the_chosen_surface_after_OK_down_to_the_last_one()
        OpenDialog("1x1",
            Sub()
                D.cmbWood.SelectedItem = "7x7"
                ' Each delete opens a confirmation box that needs OK. Four deletions in all empty
                ' the four-surface library, including the 2x1 surface of the other orientation,
                ' and the material list empties with it.
                D.btnDelete.PerformClick()
            End Sub,
            Sub() Answer("OK"),
            Sub()
                Assert.Equal({"1x1", "/3x/3-R30", "2x1"}, Notations())
                Assert.Equal({"1x1", "/3x/3-R30"}, D.cmbWood.Items.Cast(Of String)())
                D.btnDelete.PerformClick()
            End Sub,
            Sub() Answer("OK"),
            Sub() D.btnDelete.PerformClick(),
            Sub() Answer("OK"),
            Sub() D.btnDelete.PerformClick(),
            Sub() Answer("OK"),
            Sub()
                Assert.Empty(Notations())
                Assert.Empty(D.cmbBulkMaterial.Items)
                D.btnClose.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub Close_hands_the_library_to_the_main_window_whose_Save_writes_it()
        OpenDialog("1x1",
            Sub()
                D.cmbWood.Text = "2x2" : D.numRealAsA.Value = 2 : D.numRealBsB.Value = 2
                D.btnSave.PerformClick()
                D.btnClose.PerformClick()
            End Sub)
        ' After closing, the main window lists the new notation but keeps 1x1 selected. Its Save
        ' writes the library, and Dispose restores the shipped file afterwards.
        Assert.Contains("2x2", Main.cmbWood.Items.Cast(Of String)())
        Assert.Equal("1x1", Main.cmbWood.Text)
        Main.btnSave.PerformClick()
        Assert.Contains("<WoodsNotation>2x2</WoodsNotation>", IO.File.ReadAllText(Beside("Surface.xml")))
    End Sub

    ' The rules.

    <Theory>
    <InlineData(60, 2, 0, 0, 1, 1, -1, 1, 1)>
    <InlineData(120, 0, 1, 1, 0, 1, 0, 0, 1)>
    <InlineData(120, -1, 0, 0, -1, 1, 0, 0, 1)>
    Public Sub Normalize_keeps_the_superlattice_in_its_reduced_form(angle As Integer, asA As Integer, asB As Integer, bsA As Integer, bsB As Integer,
                                                                     ParamArray reduced() As Integer)
        ' The ParamArray takes the last four numbers of each row as the expected reduced matrix. A
        ' 60 degree (2,0,0,1) cell becomes (1,-1,1,1) at 120 degrees. Swapped or negated vectors
        ' reduce to the identity.
        OpenDialog("1x1",
            Sub()
                D.numRealAngle.Value = angle
                D.numRealAsA.Value = asA : D.numRealAsB.Value = asB : D.numRealBsA.Value = bsA : D.numRealBsB.Value = bsB
                D.btnRealReg.PerformClick()
                Assert.Equal(120D, Math.Round(D.numRealAngle.Value, 6))
                Assert.Equal(reduced.Select(Function(n) CDec(n)), Matrix(True))
                D.btnClose.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub Cancel_or_no_match_leaves_the_library_as_it_was()
        OpenDialog("7x7",
            Sub()
                ' 9x9 is not in the library, so Delete opens no box and the test goes straight on
                ' to choosing 7x7.
                D.cmbWood.Text = "9x9"
                D.btnDelete.PerformClick()
                D.cmbWood.SelectedItem = "7x7"
                D.btnDelete.PerformClick()
            End Sub,
            Sub() Answer("Cancel"),
            Sub()
                D.txtComment.Text = "changed"
                D.btnSave.PerformClick()
            End Sub,
            Sub() Answer("Cancel"),
            Sub()
                ' After both Cancels, the notations and the 7x7 comment must be unchanged.
                Assert.Equal({"1x1", "7x7", "/3x/3-R30", "2x1"}, Notations())
                Assert.StartsWith("Dimer-adatom", Main._surfacecollection(1).Comment)
                D.btnClose.PerformClick()
            End Sub)
    End Sub
End Class
