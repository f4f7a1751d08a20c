' Edits one surface superstructure for the owning frmRHEED. It is keyed by bulk material,
' orientation and notation in the owner's surface list, and is defined by two substrate unit
' vectors (lengths and angle) plus an integer 2x2 matrix that gives the superstructure vectors in
' terms of them. Real-space and reciprocal-space numeric boxes are kept in step: a change on
' either side updates the shared fields, CalcRecp or CalcReal derives the other side, and
' DrawLattice repaints both lattice pictures. The bCaliculating flag is raised while code writes
' the boxes, so their change handlers do not feed back. The three combo boxes cascade from
' material to orientation to notation, and a full key loads that surface; Save and Delete edit the
' list, which is handed back to the owner on close.
Option Explicit On

Public Class frmSurfaceSetting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Surfaces shared with the owner. The items are Object, so the Material, Orientation and
    ''' WoodsNotation reads on them below are late-bound.
    ''' </summary>
    Private _surfacecollection As ArrayList
    ''' <summary>
    ''' Surface currently shown. Save writes the editors into it, and picking a key that matches an
    ''' entry replaces it with that entry.
    ''' </summary>
    Private _surface As frmRHEED.Surface
    Private _frmRHEED As frmRHEED
    ''' <summary>
    ''' True while SetRealValue or SetRecpValue write the numeric boxes. Every ValueChanged and
    ''' SelectedIndexChanged handler and DrawLattice exit while it is set, so programmatic writes
    ''' start no recalculation loop.
    ''' </summary>
    Private bCaliculating As Boolean

    ''' <summary>
    ''' angle is in degrees between substrate vectors a and b; kangle, the reciprocal angle, is kept
    ''' at 180 - angle by CalcRecp and CalcReal.
    ''' </summary>
    Private angle As Double, kangle As Double
    ''' <summary>
    ''' Substrate real vectors: lengths al and bl and Cartesian components, with a laid along +x so
    ''' ay is 0.
    ''' </summary>
    Private al As Double, bl As Double, ax As Double, ay As Double, bx As Double, by As Double
    ''' <summary>
    ''' Substrate reciprocal vectors: a* is perpendicular to b with length 1/al, and b* lies along
    ''' +y with length 1/bl, so it is perpendicular to a.
    ''' </summary>
    Private akl As Double, bkl As Double, akx As Double, aky As Double, bkx As Double, bky As Double
    ''' <summary>
    ''' Integer superstructure matrix: as = AsA·a + AsB·b and bs = BsA·a + BsB·b.
    ''' </summary>
    Private AsA As Integer, AsB As Integer, BsA As Integer, BsB As Integer
    Private asl As Double, bsl As Double, asx As Double, asy As Double, bsx As Double, bsy As Double
    ''' <summary>
    ''' Determinant AsA*BsB - AsB*BsA, the superstructure cell area counted in substrate cells. Zero
    ''' means a degenerate cell, which disables Save and leaves both pictures blank.
    ''' </summary>
    Private ub As Double
    ''' <summary>
    ''' Superstructure reciprocal vectors, derived from a* and b* through the inverse transpose of
    ''' the matrix.
    ''' </summary>
    Private aksl As Double, bksl As Double, aksx As Double, aksy As Double, bksx As Double, bksy As Double

    ''' <summary>
    ''' Two bitmaps per picture box: DrawLattice paints the one not on screen and then swaps it in.
    ''' </summary>
    Private bitReal1 As New Bitmap(200, 200)
    Private bitRecp1 As New Bitmap(200, 200)
    Private bitReal2 As New Bitmap(200, 200)
    Private bitRecp2 As New Bitmap(200, 200)
    ''' <summary>
    ''' Red and blue mark substrate a and b; pink and light blue mark the superstructure vectors.
    ''' </summary>
    Private Apen As New Pen(Color.Red, 2)
    Private Bpen As New Pen(Color.Blue, 2)
    Private ASpen As New Pen(Color.Pink, 2)
    Private BSpen As New Pen(Color.LightBlue, 2)
    Private SLBrush As New SolidBrush(Color.Purple)
    Private SSLBrush As New SolidBrush(Color.Red)
    Private OBrush As New SolidBrush(Color.Orange)

    Private Sub frmSurfaceSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        _frmRHEED = CType(Me.Owner, frmRHEED)
        _surfacecollection = _frmRHEED._surfacecollection
        _surface = _frmRHEED._surface
        '
        cmbBulkMaterial.Text = _surface.Material
        cmbOrientation.Text = _surface.Orientation
        cmbWood.Text = _surface.WoodsNotation
        SetMaterial()
        '
        angle = _surface.UnitVecAngle
        al = _surface.UnitVecLengthA
        bl = _surface.UnitVecLengthB
        AsA = CType(_surface.SS.a, Integer)
        AsB = CType(_surface.SS.b, Integer)
        BsA = CType(_surface.SS.c, Integer)
        BsB = CType(_surface.SS.d, Integer)
        txtComment.Text = _surface.Comment
        '
        SetRealValue()
        ' CalcRecp fills the reciprocal boxes and the Save button state from the fields just
        ' loaded.
        CalcRecp()
        DrawLattice()
    End Sub

    Private Sub frmSurfaceSetting_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Hands the list back to the owner, including any Save and Delete changes.
        _frmRHEED._surfacecollection = _surfacecollection
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        '
        Dim _Index As Integer = -1
        Dim i As Integer
        '
        If ub = 0 Then Exit Sub
        '
        For i = 0 To _surfacecollection.Count - 1
            If _surfacecollection(i).Material = cmbBulkMaterial.Text AndAlso _
               _surfacecollection(i).Orientation = cmbOrientation.Text AndAlso _
               _surfacecollection(i).WoodsNotation = cmbWood.Text Then
                _Index = i
            End If
        Next

        _surface.Material = cmbBulkMaterial.Text
        _surface.Orientation = cmbOrientation.Text
        _surface.WoodsNotation = cmbWood.Text

        _surface.UnitVecAngle = angle
        _surface.UnitVecLengthA = al
        _surface.UnitVecLengthB = bl
        _surface.SS.a = AsA
        _surface.SS.b = AsB
        _surface.SS.c = BsA
        _surface.SS.d = BsB

        _surface.Comment = txtComment.Text

        If _Index >= 0 Then
            If MessageBox.Show("Surface [ " & cmbBulkMaterial.Text & "(" & cmbOrientation.Text & ")-" & cmbWood.Text & " ] Allready exists. Overwrite?", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) <> DialogResult.OK Then
                Exit Sub
            End If
            ' RemoveAt followed by Insert at the same index replaces the entry while keeping its
            ' place in the list.
            _surfacecollection.RemoveAt(_Index)
            _surfacecollection.Insert(_Index, _surface)
        Else
            _surfacecollection.Add(_surface)
        End If
        ' Rebuilds the combo lists so that a newly added key appears in them.
        SetMaterial()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        '
        Dim _Index As Integer = -1
        Dim i As Integer
        '
        For i = 0 To _surfacecollection.Count - 1
            If _surfacecollection(i).Material = cmbBulkMaterial.Text AndAlso _
               _surfacecollection(i).Orientation = cmbOrientation.Text AndAlso _
               _surfacecollection(i).WoodsNotation = cmbWood.Text Then
                _Index = i
            End If
        Next
        '
        If _Index < 0 Then Exit Sub
        '
        If MessageBox.Show("Surface [ " & cmbBulkMaterial.Text & "(" & cmbOrientation.Text & ")-" & cmbWood.Text & " ] Delete OK?", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) <> DialogResult.OK Then
            Exit Sub
        End If
        _surfacecollection.RemoveAt(_Index)
        SetMaterial()
        ' SelectedIndex = 0 needs at least one item, so an emptied library leaves the lists empty
        ' and the editors as they are. Each assignment fires the handlers below, which refill the
        ' dependent lists and load the first matching surface.
        If cmbBulkMaterial.Items.Count = 0 Then Exit Sub
        cmbBulkMaterial.SelectedIndex = 0
        cmbOrientation.SelectedIndex = 0
        cmbWood.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the three combo lists from the collection, each holding distinct values in
    ''' collection order. Materials come from all entries, orientations only from entries of the
    ''' material now in cmbBulkMaterial.Text, and notations only from entries of that material and
    ''' orientation. It filters by Text rather than by the selected item.
    ''' </summary>
    Private Sub SetMaterial()
        '
        Dim i As Integer
        '
        cmbBulkMaterial.BeginUpdate()
        cmbBulkMaterial.Items.Clear()
        For i = 0 To _surfacecollection.Count - 1
            If Not cmbBulkMaterial.Items.Contains(_surfacecollection(i).Material) Then cmbBulkMaterial.Items.Add(_surfacecollection(i).Material)
        Next
        cmbBulkMaterial.EndUpdate()
        cmbOrientation.BeginUpdate()
        cmbOrientation.Items.Clear()
        For i = 0 To _surfacecollection.Count - 1
            If _surfacecollection(i).Material = cmbBulkMaterial.Text Then
                If Not cmbOrientation.Items.Contains(_surfacecollection(i).Orientation) Then cmbOrientation.Items.Add(_surfacecollection(i).Orientation)
            End If
        Next
        cmbOrientation.EndUpdate()
        cmbWood.BeginUpdate()
        cmbWood.Items.Clear()
        For i = 0 To _surfacecollection.Count - 1
            If _surfacecollection(i).Material = cmbBulkMaterial.Text AndAlso _surfacecollection(i).Orientation = cmbOrientation.Text Then
                If Not cmbWood.Items.Contains(_surfacecollection(i).WoodsNotation) Then cmbWood.Items.Add(_surfacecollection(i).WoodsNotation)
            End If
        Next
        cmbWood.EndUpdate()
    End Sub


    ''' <summary>
    ''' Cascades a material pick. Setting cmbOrientation.SelectedIndex first runs
    ''' cmbOrientation_SelectedIndexChanged, which already refills cmbWood and selects into it,
    ''' loading a surface. The notation list is then rebuilt here and selected again, so
    ''' cmbWood_SelectedIndexChanged can run twice for one pick.
    ''' </summary>
    Private Sub cmbBulkMaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBulkMaterial.SelectedIndexChanged
        '
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        '
        Dim i As Integer
        '
        cmbOrientation.BeginUpdate()
        cmbOrientation.Items.Clear()
        For i = 0 To _surfacecollection.Count - 1
            If _surfacecollection(i).Material = cmbBulkMaterial.Text Then
                If Not cmbOrientation.Items.Contains(_surfacecollection(i).Orientation) Then cmbOrientation.Items.Add(_surfacecollection(i).Orientation)
            End If
        Next
        ' The picked material came from the collection, so at least one orientation matches and
        ' index 0 exists.
        cmbOrientation.SelectedIndex = 0
        cmbOrientation.EndUpdate()
        cmbWood.BeginUpdate()
        cmbWood.Items.Clear()
        For i = 0 To _surfacecollection.Count - 1
            If _surfacecollection(i).Material = cmbBulkMaterial.Text _
                AndAlso _surfacecollection(i).Orientation = cmbOrientation.Text Then
                If Not cmbWood.Items.Contains(_surfacecollection(i).WoodsNotation) Then cmbWood.Items.Add(_surfacecollection(i).WoodsNotation)
            End If
        Next
        cmbWood.SelectedIndex = 0
        cmbWood.EndUpdate()
    End Sub

    ''' <summary>
    ''' Refills the notations for the current material and orientation text and selects the first
    ''' one, which loads that surface through cmbWood_SelectedIndexChanged.
    ''' </summary>
    Private Sub cmbOrientation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrientation.SelectedIndexChanged
        '
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        '
        Dim i As Integer
        '
        cmbWood.BeginUpdate()
        cmbWood.Items.Clear()
        For i = 0 To _surfacecollection.Count - 1
            If _surfacecollection(i).Material = cmbBulkMaterial.Text AndAlso _surfacecollection(i).Orientation = cmbOrientation.Text Then
                If Not cmbWood.Items.Contains(_surfacecollection(i).WoodsNotation) Then cmbWood.Items.Add(_surfacecollection(i).WoodsNotation)
            End If
        Next
        ' A typed material that the library lacks has no notation for this orientation.
        If cmbWood.Items.Count > 0 Then cmbWood.SelectedIndex = 0
        cmbWood.EndUpdate()
    End Sub

    ''' <summary>
    ''' Loads the surface whose full key matches the three combo texts (the last match if there are
    ''' several) into the fields and boxes. With no match, _surface stays the one loaded before and
    ''' its values are reloaded.
    ''' </summary>
    Private Sub cmbWood_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbWood.SelectedIndexChanged
        '
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        '
        Dim i As Integer
        '
        For i = 0 To _surfacecollection.Count - 1
            If _surfacecollection(i).Material = cmbBulkMaterial.Text AndAlso _
               _surfacecollection(i).Orientation = cmbOrientation.Text AndAlso _
               _surfacecollection(i).WoodsNotation = cmbWood.Text Then
                _surface = CType(_surfacecollection(i), frmRHEED.Surface)
            End If
        Next
        '
        angle = _surface.UnitVecAngle
        al = _surface.UnitVecLengthA
        bl = _surface.UnitVecLengthB
        AsA = CType(_surface.SS.a, Integer)
        AsB = CType(_surface.SS.b, Integer)
        BsA = CType(_surface.SS.c, Integer)
        BsB = CType(_surface.SS.d, Integer)
        txtComment.Text = _surface.Comment
        '
        SetRealValue()
        CalcRecp()
        DrawLattice()
    End Sub

    ''' <summary>
    ''' Writes the real-space fields into the numeric boxes. The raised flag makes each box's
    ''' handler exit, so writing one box does not recompute from the half-written others.
    ''' </summary>
    Private Sub SetRealValue()
        bCaliculating = True
        ' NumericUpDown.Value rejects values outside Minimum..Maximum. Lengths must stay within
        ' 0.01 to 100, the angle within -180 to 360, and coefficients within -200 to 200.
        numRealAngle.Value = CType(angle, Decimal)
        numRealALength.Value = CType(al, Decimal)
        numRealBLength.Value = CType(bl, Decimal)
        numRealAsA.Value = AsA
        numRealAsB.Value = AsB
        numRealBsA.Value = BsA
        numRealBsB.Value = BsB
        bCaliculating = False
    End Sub

    Private Sub SetRecpValue()
        bCaliculating = True
        numRecpAngle.Value = CType(kangle, Decimal)
        numRecpALength.Value = CType(akl, Decimal)
        numRecpBLength.Value = CType(bkl, Decimal)
        numRecpAsA.Value = BsB
        numRecpAsB.Value = -BsA
        numRecpBsA.Value = -AsB
        numRecpBsB.Value = AsA
        txtRecpBase.Text = ub.ToString
        bCaliculating = False
    End Sub

    ''' <summary>
    ''' Rewrites the same superstructure in a standard form. First it replaces b by b - k·a so that
    ''' |bx| is at most half of al, then flips b into the upper half plane, adjusting the matrix so
    ''' as and bs stay the same vectors. If the determinant is nonzero, it then shortens the integer
    ''' rows against each other and orders and signs them. Finally it refreshes the boxes, the
    ''' reciprocal values and the pictures.
    ''' </summary>
    Sub Regularize()
        Dim bChanged As Boolean
        '
        ax = al
        ay = 0
        bx = bl * Math.Cos(angle * Math.PI / 180)
        by = bl * Math.Sin(angle * Math.PI / 180)
        '
        Do
            bChanged = False
            ' k is bx/ax rounded half up, because Int floors. The old b equals the new b plus k·a,
            ' so each row gains k times its b coefficient in its a coefficient. Example: al = bl =
            ' 1 at 60° gives bx = 0.5, k = 1 and bx = -0.5 (now 120°), and the matrix (2, 0; 0, 1)
            ' becomes (2, 0; 1, 1), still describing the same bs.
            Dim k As Integer = CType(Int(bx / ax + 0.5), Integer)
            bx = bx - k * ax
            AsA = AsA + k * AsB
            BsA = BsA + k * BsB
            '
            If (bx * bx + by * by < ax * ax + ay * ay) And (0) Then
                Dim xd As Double = Math.Atan2(by, bx)
                Dim L As Double = ax
                Dim A As Integer
                ax = Math.Sqrt(bx * bx + by * by)
                ay = 0
                bx = L * Math.Cos(xd)
                by = L * (-Math.Sin(xd))
                A = AsA
                AsA = AsB
                AsB = A
                A = BsA
                BsA = BsB
                BsB = A
                bChanged = True
            End If
        Loop While bChanged

        ' Replacing b by -b needs the b coefficients negated to keep as and bs unchanged. After
        ' this, the angle from Atan2 lies between 0 and 180 degrees.
        If by < 0 Then
            bx = -bx
            by = -by
            AsB = -AsB
            BsB = -BsB
        End If
        angle = Math.Atan2(by, bx) * 180 / Math.PI
        al = Math.Sqrt(ax * ax + ay * ay)
        bl = Math.Sqrt(bx * bx + by * by)

        ' The row steps below add or subtract one row from the other, swap rows or negate a row,
        ' so |ub| is kept. Shortness is judged on the integer coefficients, not on Cartesian
        ' lengths, and each accepted step strictly lowers the sum of the rows' integer squared
        ' norms, so the loop ends.
        ub = AsA * BsB - AsB * BsA
        If ub <> 0 Then
            ' Example: rows (2, 1) and (1, 1) with ub 1. as becomes as - bs = (1, 0), then bs
            ' becomes bs - as = (0, 1); no sum or difference is shorter after that, so the result
            ' is the identity.
            Do
                bChanged = False
                If ((AsA - BsA) * (AsA - BsA) + (AsB - BsB) * (AsB - BsB)) < (AsA * AsA + AsB * AsB) Then
                    AsA = AsA - BsA
                    AsB = AsB - BsB
                    bChanged = True
                End If
                If ((AsA - BsA) * (AsA - BsA) + (AsB - BsB) * (AsB - BsB)) < (BsA * BsA + BsB * BsB) Then
                    BsA = BsA - AsA
                    BsB = BsB - AsB
                    bChanged = True
                End If
                If ((AsA + BsA) * (AsA + BsA) + (AsB + BsB) * (AsB + BsB)) < (AsA * AsA + AsB * AsB) Then
                    AsA = AsA + BsA
                    AsB = AsB + BsB
                    bChanged = True
                End If
                If ((AsA + BsA) * (AsA + BsA) + (AsB + BsB) * (AsB + BsB)) < (BsA * BsA + BsB * BsB) Then
                    BsA = BsA + AsA
                    BsB = BsB + AsB
                    bChanged = True
                End If
            Loop While bChanged
            ' A zero a coefficient in as, or a zero b coefficient in bs, is moved off the diagonal
            ' by swapping the two rows, so as leans on a and bs on b.
            If AsA = 0 Then
                AsA = BsA
                BsA = 0
                Dim j As Integer = AsB
                AsB = BsB
                BsB = j
            End If
            If BsB = 0 Then
                BsB = AsB
                AsB = 0
                Dim j As Integer = AsA
                AsA = BsA
                BsA = j
            End If
            ' Negating a whole row keeps the same lattice and makes the diagonal coefficients
            ' positive; the sign of ub may change, and CalcRecp recomputes it.
            If AsA < 0 Then
                AsA = -AsA
                AsB = -AsB
            End If
            If BsB < 0 Then
                BsA = -BsA
                BsB = -BsB
            End If
        End If
        '
        SetRealValue()
        CalcRecp()
        DrawLattice()
    End Sub

    ''' <summary>
    ''' Derives every vector from angle, al, bl and the matrix, then the reciprocal side, and writes
    ''' the reciprocal boxes. With kangle = 180 - angle, a* = (sin angle, -cos angle)/al, which is
    ''' perpendicular to b = bl(cos angle, sin angle), and b* = (0, 1/bl) is perpendicular to a.
    ''' a*·a equals sin(angle), not 1.
    ''' </summary>
    Sub CalcRecp()
        '
        ax = al * 1
        ay = al * 0
        bx = bl * Math.Cos(angle * Math.PI / 180)
        by = bl * Math.Sin(angle * Math.PI / 180)
        kangle = 180 - angle
        akl = 1 / al
        akx = akl * Math.Sin(kangle * Math.PI / 180)
        aky = akl * Math.Cos(kangle * Math.PI / 180)
        bkl = 1 / bl
        bkx = bkl * 0
        bky = bkl * 1
        asx = AsA * ax + AsB * bx
        asy = AsA * ay + AsB * by
        bsx = BsA * ax + BsB * bx
        bsy = BsA * ay + BsB * by
        asl = Math.Sqrt(asx * asx + asy * asy)
        bsl = Math.Sqrt(bsx * bsx + bsy * bsy)
        '
        ub = AsA * BsB - AsB * BsA
        If ub <> 0 Then
            ' as* = (BsB·a* - BsA·b*)/ub and bs* = (-AsB·a* + AsA·b*)/ub make as*·bs and bs*·as
            ' zero. When ub is 0, these keep their previous values.
            aksx = (BsB * akx - BsA * bkx) / ub
            aksy = (BsB * aky - BsA * bky) / ub
            bksx = ((-AsB) * akx + AsA * bkx) / ub
            bksy = ((-AsB) * aky + AsA * bky) / ub
            aksl = Math.Sqrt(aksx * aksx + aksy * aksy)
            bksl = Math.Sqrt(bksx * bksx + bksy * bksy)
        End If
        If ub = 0 Then
            btnSave.Enabled = False
        Else
            btnSave.Enabled = True
        End If
        SetRecpValue()
    End Sub

    ''' <summary>
    ''' Reverse of CalcRecp. It takes kangle, akl, bkl and the matrix already set from the
    ''' reciprocal boxes, derives angle = 180 - kangle, al = 1/akl and bl = 1/bkl, recomputes all
    ''' vectors and writes the real-space boxes.
    ''' </summary>
    Sub CalcReal()
        '
        akx = akl * Math.Sin(kangle * Math.PI / 180)
        aky = akl * Math.Cos(kangle * Math.PI / 180)
        bkx = bkl * 0
        bky = bkl * 1
        angle = 180 - kangle
        al = 1 / akl
        ax = al * 1
        ay = al * 0
        bl = 1 / bkl
        bx = bl * Math.Cos(angle * Math.PI / 180)
        by = bl * Math.Sin(angle * Math.PI / 180)
        asx = AsA * ax + AsB * bx
        asy = AsA * ay + AsB * by
        bsx = BsA * ax + BsB * bx
        bsy = BsA * ay + BsB * by
        asl = Math.Sqrt(asx * asx + asy * asy)
        bsl = Math.Sqrt(bsx * bsx + bsy * bsy)
        '
        ub = AsA * BsB - AsB * BsA
        If ub <> 0 Then
            aksx = (BsB * akx - BsA * bkx) / ub
            aksy = (BsB * aky - BsA * bky) / ub
            bksx = (-AsB * akx + AsA * bkx) / ub
            bksy = (-AsB * aky + AsA * bky) / ub
            aksl = Math.Sqrt(aksx * aksx + aksy * aksy)
            bksl = Math.Sqrt(bksx * bksx + bksy * bksy)
        End If
        If ub = 0 Then
            btnSave.Enabled = False
        Else
            btnSave.Enabled = True
        End If
        SetRealValue()
    End Sub

    ''' <summary>
    ''' Paints both lattices with the origin at pixel (100, 100) and y pointing up. It is skipped
    ''' before the form exists and while bCaliculating is set, so callers run it after the Set*Value
    ''' calls have lowered the flag. Only white is painted when ub is 0.
    ''' </summary>
    Sub DrawLattice()
        '
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        Dim igl1 As Graphics, igl2 As Graphics
        Dim ic1 As Integer, ic2 As Integer, ic3 As Integer, ic4 As Integer
        Dim iL As Double, sspc As Double, xyspc As Double
        '
        If picRealLattice.Image Is bitReal1 Then
            igl1 = Graphics.FromImage(bitReal2)
        Else
            igl1 = Graphics.FromImage(bitReal1)
        End If
        If picRecpLattice.Image Is bitRecp1 Then
            igl2 = Graphics.FromImage(bitRecp2)
        Else
            igl2 = Graphics.FromImage(bitRecp1)
        End If
        '
        igl1.Clear(Color.White)
        igl2.Clear(Color.White)
        '
        If ub <> 0 Then
            '
            'igl1----------------------------------------------
            iL = Math.Sqrt(asx * asx + asy * asy)
            sspc = Math.Sqrt(bsx * bsx + bsy * bsy)
            If iL > sspc Then
                ' The scale xyspc, in pixels per length unit, puts the longer superstructure
                ' vector 80 pixels from the centre. The denser lattice is dotted first with small
                ' dots, and the sparser one is drawn over it with larger dots.
                xyspc = 80 / iL
            Else
                xyspc = 80 / sspc
            End If
            ' These index ranges cover the 200-pixel square. With half-width R = 100/xyspc, a
            ' point n1·a + n2·b inside it has |n1| ≤ R(|bx|+|by|)/|a×b| and |n2| ≤
            ' R(|ax|+|ay|)/|a×b|. Example: al = bl = 1 at 90° in a 1x1 cell gives xyspc = 80 and R
            ' = 1.25, both ranges round to 1, and dots land at 0 and ±80 pixels.
            sspc = 100 / xyspc / (ax * by - ay * bx)
            ic3 = CType(Math.Abs((Math.Abs(by) + Math.Abs(bx)) * sspc), Integer)
            ic4 = CType(Math.Abs((Math.Abs(ay) + Math.Abs(ax)) * sspc), Integer)
            For ic1 = -ic3 To ic3
                For ic2 = -ic4 To ic4
                    Dim sx As Integer = CType(Math.Round((ic1 * ax + ic2 * bx) * xyspc), Integer)
                    Dim sY As Integer = CType(Math.Round((ic1 * ay + ic2 * by) * xyspc), Integer)
                    ' A 3-pixel dot at 99, a 5-pixel dot at 98 and the 7-pixel origin at 97 all
                    ' share one centre.
                    igl1.FillEllipse(SLBrush, 99 + sx, 99 - sY, 3, 3)
                Next
            Next
            sspc = 100 / xyspc / (asx * bsy - asy * bsx)
            ic3 = CType(Math.Abs((Math.Abs(bsy) + Math.Abs(bsx)) * sspc), Integer)
            ic4 = CType(Math.Abs((Math.Abs(asy) + Math.Abs(asx)) * sspc), Integer)
            For ic1 = -ic3 To ic3
                For ic2 = -ic4 To ic4
                    Dim sx As Integer = CType(Math.Round((ic1 * asx + ic2 * bsx) * xyspc), Integer)
                    Dim sY As Integer = CType(Math.Round((ic1 * asy + ic2 * bsy) * xyspc), Integer)
                    igl1.FillEllipse(SSLBrush, 98 + sx, 98 - sY, 5, 5)
                Next
            Next
            igl1.FillEllipse(OBrush, 97, 97, 7, 7)
            ' The superstructure vectors are drawn first, so the substrate a (red) and b (blue)
            ' lines sit on top.
            igl1.DrawLine(BSpen, 100, 100, CType(Math.Round(100 + bsx * xyspc), Integer), CType(Math.Round(100 - bsy * xyspc), Integer))
            igl1.DrawLine(ASpen, 100, 100, CType(Math.Round(100 + asx * xyspc), Integer), CType(Math.Round(100 - asy * xyspc), Integer))
            igl1.DrawLine(Bpen, 100, 100, CType(Math.Round(100 + bx * xyspc), Integer), CType(Math.Round(100 - by * xyspc), Integer))
            igl1.DrawLine(Apen, 100, 100, CType(Math.Round(100 + ax * xyspc), Integer), CType(Math.Round(100 - ay * xyspc), Integer))


            'igl2----------------------------------------------
            iL = Math.Sqrt(akx * akx + aky * aky)
            sspc = Math.Sqrt(bkx * bkx + bky * bky)
            If iL > sspc Then
                xyspc = 80 / iL
            Else
                xyspc = 80 / sspc
            End If
            sspc = 100 / xyspc / (aksx * bksy - aksy * bksx)
            ic3 = CType(Math.Abs((Math.Abs(bksy) + Math.Abs(bksx)) * sspc), Integer)
            ic4 = CType(Math.Abs((Math.Abs(aksy) + Math.Abs(aksx)) * sspc), Integer)
            For ic1 = -ic3 To ic3
                For ic2 = -ic4 To ic4
                    Dim sx As Integer = CType(Math.Round((ic1 * aksx + ic2 * bksx) * xyspc), Integer)
                    Dim sY As Integer = CType(Math.Round((ic1 * aksy + ic2 * bksy) * xyspc), Integer)
                    igl2.FillEllipse(SSLBrush, 99 + sx, 99 - sY, 3, 3)
                Next
            Next
            sspc = 100 / xyspc / (akx * bky - aky * bkx)
            ic3 = CType(Math.Abs((Math.Abs(bky) + Math.Abs(bkx)) * sspc), Integer)
            ic4 = CType(Math.Abs((Math.Abs(aky) + Math.Abs(akx)) * sspc), Integer)
            For ic1 = -ic3 To ic3
                For ic2 = -ic4 To ic4
                    Dim sx As Integer = CType(Math.Round((ic1 * akx + ic2 * bkx) * xyspc), Integer)
                    Dim sY As Integer = CType(Math.Round((ic1 * aky + ic2 * bky) * xyspc), Integer)
                    igl2.FillEllipse(SLBrush, 98 + sx, 98 - sY, 5, 5)
                Next
            Next
            igl2.FillEllipse(OBrush, 97, 97, 7, 7)
            igl2.DrawLine(Bpen, 100, 100, CType(Math.Round(100 + bkx * xyspc), Integer), CType(Math.Round(100 - bky * xyspc), Integer))
            igl2.DrawLine(Apen, 100, 100, CType(Math.Round(100 + akx * xyspc), Integer), CType(Math.Round(100 - aky * xyspc), Integer))
            igl2.DrawLine(BSpen, 100, 100, CType(Math.Round(100 + bksx * xyspc), Integer), CType(Math.Round(100 - bksy * xyspc), Integer))
            igl2.DrawLine(ASpen, 100, 100, CType(Math.Round(100 + aksx * xyspc), Integer), CType(Math.Round(100 - aksy * xyspc), Integer))
        End If
        ' Shows the freshly painted bitmap; the next call paints the other one, so drawing never
        ' targets the bitmap on screen.
        If picRealLattice.Image Is bitReal1 Then
            picRealLattice.Image = bitReal2
        Else
            picRealLattice.Image = bitReal1
        End If
        If picRecpLattice.Image Is bitRecp1 Then
            picRecpLattice.Image = bitRecp2
        Else
            picRecpLattice.Image = bitRecp1
        End If
        igl1.Dispose()
        igl2.Dispose()
    End Sub

    ''' <summary>
    ''' Each real-space handler stores its box value, rederives the reciprocal side and redraws. The
    ''' Decimal value converts implicitly to Double.
    ''' </summary>
    Private Sub numRealAngle_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRealAngle.ValueChanged
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        angle = numRealAngle.Value
        CalcRecp()
        DrawLattice()
    End Sub

    Private Sub numRealALength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRealALength.ValueChanged
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        al = numRealALength.Value
        CalcRecp()
        DrawLattice()
    End Sub

    Private Sub numRealBLength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRealBLength.ValueChanged
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        bl = numRealBLength.Value
        CalcRecp()
        DrawLattice()
    End Sub

    Private Sub numRealAsA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRealAsA.ValueChanged
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        AsA = CType(numRealAsA.Value, Integer)
        CalcRecp()
        DrawLattice()
    End Sub

    Private Sub numRealAsB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRealAsB.ValueChanged
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        AsB = CType(numRealAsB.Value, Integer)
        CalcRecp()
        DrawLattice()
    End Sub

    Private Sub numRealBsA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRealBsA.ValueChanged
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        BsA = CType(numRealBsA.Value, Integer)
        CalcRecp()
        DrawLattice()
    End Sub

    Private Sub numRealBsB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRealBsB.ValueChanged
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        BsB = CType(numRealBsB.Value, Integer)
        CalcRecp()
        DrawLattice()
    End Sub

    Private Sub btnRealReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRealReg.Click
        Regularize()
    End Sub

    ''' <summary>
    ''' Reciprocal angle and length handlers store the value and let CalcReal rebuild the real side.
    ''' </summary>
    Private Sub numRecpAngle_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRecpAngle.ValueChanged
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        kangle = numRecpAngle.Value
        CalcReal()
        DrawLattice()
    End Sub

    Private Sub numRecpALength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRecpALength.ValueChanged
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        akl = numRecpALength.Value
        CalcReal()
        DrawLattice()
    End Sub

    Private Sub numRecpBLength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRecpBLength.ValueChanged
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        bkl = numRecpBLength.Value
        CalcReal()
        DrawLattice()
    End Sub

    ''' <summary>
    ''' The reciprocal coefficient boxes show the adjugate, so each one writes back the matrix entry
    ''' it was built from, with the same sign change used in SetRecpValue.
    ''' </summary>
    Private Sub numRecpAsA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRecpAsA.ValueChanged
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        BsB = CType(numRecpAsA.Value, Integer)
        CalcReal()
        DrawLattice()
    End Sub

    Private Sub numRecpAsB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRecpAsB.ValueChanged
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        BsA = CType(-numRecpAsB.Value, Integer)
        CalcReal()
        DrawLattice()
    End Sub

    Private Sub numRecpBsA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRecpBsA.ValueChanged
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        AsB = CType(-numRecpBsA.Value, Integer)
        CalcReal()
        DrawLattice()
    End Sub

    Private Sub numRecpBsB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRecpBsB.ValueChanged
        If Me.Created = False Then Exit Sub
        If bCaliculating = True Then Exit Sub
        AsA = CType(numRecpBsB.Value, Integer)
        CalcReal()
        DrawLattice()
    End Sub

    ''' <summary>
    ''' The determinant text is mirrored into three more text boxes.
    ''' </summary>
    Private Sub txtRecpBase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRecpBase.TextChanged
        txtRecpBase2.Text = txtRecpBase.Text
        txtRecpBase3.Text = txtRecpBase.Text
        txtRecpBase4.Text = txtRecpBase.Text
    End Sub

    ''' <summary>
    ''' Both Regularize buttons run the same real-space reduction.
    ''' </summary>
    Private Sub btnRecpReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecpReg.Click
        Regularize()
    End Sub

End Class
