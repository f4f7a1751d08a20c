' Simulates a surface diffraction pattern and a reciprocal-lattice map on a Windows form. It takes
' a surface description (two lattice lengths, the angle between them and a 2×2 superstructure
' matrix) and beam settings (energy, incidence angle, screen distance, pixel scale). Data runs
' through a fixed pipeline: CalcUnitVector builds the reciprocal basis, CalcNetType classifies the
' net and gates the symmetry checkboxes, CalcSuperLatticePoint lists fractional superstructure
' offsets, CalcMultiDomain adds symmetry-related copies, and CalcRHEED draws both pictures. The
' steps share state through form fields (kunitvectorA/B, net, Max_slp, slp_k, slp_D), so each
' needs the earlier ones to have run, and control handlers rerun only the steps their input
' affects. LoadDataFile and SaveSetting move the current settings and the surface catalogue to and
' from two XML files in the startup folder, and bLoading holds off every calculation while
' loading.
Imports System.Text.RegularExpressions

Public Class frmRHEED

    ''' <summary>
    ''' Set True around LoadDataFile so every Calc step returns at once; loading assigns control
    ''' values whose change handlers would otherwise redraw from half-loaded fields.
    ''' </summary>
    Dim bLoading As Boolean
    ''' <summary>
    ''' Result of CalcNetType; CalcMultiDomain uses it to choose which symmetry copies it may build.
    ''' </summary>
    Private net As NetType
    ''' <summary>
    ''' Count of distinct superstructure offsets; after CalcSuperLatticePoint it is the length of
    ''' both slp_a and slp_k.
    ''' </summary>
    Private Max_slp As Integer
    ''' <summary>
    ''' Offsets in fractional coordinates of the kunitvector basis, each component in [0, 1).
    ''' </summary>
    Private slp_a() As Vector
    ''' <summary>
    ''' The same offsets in Cartesian reciprocal-space coordinates, i.e. fa·kunitvectorA +
    ''' fb·kunitvectorB.
    ''' </summary>
    Private slp_k() As Vector
    ''' <summary>
    ''' List of Vector arrays: item 0 is slp_k and each further item is one extra domain added by
    ''' CalcMultiDomain. CalcRHEED draws every item.
    ''' </summary>
    Private slp_D As New ArrayList
    ''' <summary>
    ''' Reciprocal basis from CalcUnitVector; B lies along +y with length 1/UnitVecLengthB, and A
    ''' has length 1/UnitVecLengthA at 180 − UnitVecAngle degrees from B.
    ''' </summary>
    Private kunitvectorA As Vector
    Private kunitvectorB As Vector
    ''' <summary>
    ''' Degrees, taken from numSampleAngle; CalcRHEED rotates the whole reciprocal lattice by it
    ''' before drawing.
    ''' </summary>
    Private SampleAngle As Double

    ''' <summary>
    ''' Beam parameters mirrored from the four numeric controls and persisted in Settings.xml
    ''' through CurrentSetting.
    ''' </summary>
    Private _beemsetting As BeemSetting
    ''' <summary>
    ''' Surface in use; loaded from Settings.xml or defaults, and replaced by a catalogue entry when
    ''' a Woods notation is picked.
    ''' </summary>
    Public _surface As Surface
    ''' <summary>
    ''' ArrayList of Surface read from Surface.xml; it feeds the three cascading combo boxes and is
    ''' set to an empty list if loading fails.
    ''' </summary>
    Public _surfacecollection As ArrayList

    ''' <summary>
    ''' Mirror chkC3, chkC4 and chkSigma; CalcMultiDomain reads them together with net.
    ''' </summary>
    Private MultiDomainR3 As Boolean
    Private MultiDomainR4 As Boolean
    Private MultiDomainM As Boolean

    ''' <summary>
    ''' Two-component value type; every operation returns a new Vector and leaves the operands
    ''' unchanged.
    ''' </summary>
    Structure Vector
        Public x As Double
        Public y As Double
        Sub New(ByVal x As Double, ByVal y As Double)
            Me.x = x
            Me.y = y
        End Sub

        Public Function Add(ByVal value As Vector) As Vector
            Add.x = Me.x + value.x
            Add.y = Me.y + value.y
        End Function

        Public Function Subtract(ByVal value As Vector) As Vector
            Subtract.x = Me.x - value.x
            Subtract.y = Me.y - value.y
        End Function

        Public Function Multiply(ByVal value As Double) As Vector
            Multiply.x = Me.x * value
            Multiply.y = Me.y * value
        End Function

        Public Function InnerProduct(ByVal value As Vector) As Double
            InnerProduct = Me.x * value.x + Me.y * value.y
        End Function

        ''' <summary>
        ''' Squared length, so CalcRHEED can compare against k2Abs2 without taking a square root.
        ''' </summary>
        Public Function Abs2() As Double
            Abs2 = Me.x * Me.x + Me.y * Me.y
        End Function

        Public Function Abs() As Double
            Abs = Math.Sqrt(Me.x * Me.x + Me.y * Me.y)
        End Function
    End Structure

    ''' <summary>
    ''' 2×2 matrix with a, b as the first row and c, d as the second; Operate(Vector) returns (a·x +
    ''' b·y, c·x + d·y).
    ''' </summary>
    Structure Matrix
        Public a As Double
        Public b As Double
        Public c As Double
        Public d As Double
        ''' <summary>
        ''' Returns the identity matrix.
        ''' </summary>
        Shared Function Eigen() As Matrix
            Eigen.a = 1 : Eigen.b = 0 : Eigen.c = 0 : Eigen.d = 1
        End Function
        ''' <summary>
        ''' Counter-clockwise rotation by value radians in a y-up frame: with value = π/2, Operate
        ''' maps (1, 0) to (0, 1).
        ''' </summary>
        Shared Function Rotation(ByVal value As Double) As Matrix
            Rotation.a = Math.Cos(value) : Rotation.c = Math.Sin(value)
            Rotation.b = -Rotation.c : Rotation.d = Rotation.a
        End Function
        ''' <summary>
        ''' XMirror negates y; YMirror below negates x.
        ''' </summary>
        Shared Function XMirror() As Matrix
            XMirror.a = 1 : XMirror.b = 0
            XMirror.c = 0 : XMirror.d = -1
        End Function
        Shared Function YMirror() As Matrix
            YMirror.a = -1 : YMirror.b = 0
            YMirror.c = 0 : YMirror.d = 1
        End Function
        ''' <summary>
        ''' A singular matrix gives infinite or NaN entries, because Double division does not throw.
        ''' </summary>
        Function Inverse() As Matrix
            Dim inv As Matrix
            Dim det As Double
            ' For a rotation matrix det is 1, so Inverse yields the rotation by the opposite
            ' angle.
            det = Me.a * Me.d - Me.b * Me.c
            inv.a = Me.d / det
            inv.b = -Me.b / det
            inv.c = -Me.c / det
            inv.d = Me.a / det
            Inverse = inv
        End Function
        Function Operate(ByVal value As Vector) As Vector
            Operate.x = value.x * Me.a + value.y * Me.b
            Operate.y = value.x * Me.c + value.y * Me.d
        End Function
        ''' <summary>
        ''' Matrix product Me·value, so applying the result to a vector applies value first and then
        ''' Me.
        ''' </summary>
        Function Operate(ByVal value As Matrix) As Matrix
            Operate.a = Me.a * value.a + Me.b * value.c
            Operate.b = Me.a * value.b + Me.b * value.d
            Operate.c = Me.c * value.a + Me.d * value.c
            Operate.d = Me.c * value.b + Me.d * value.d
        End Function
        Function Determinant() As Double
            Determinant = Me.a * Me.d - Me.b * Me.c
        End Function
    End Structure

    ''' <summary>
    ''' Container handed to XmlSerializer for Settings.xml; the serializer writes its public fields
    ''' _s and _b.
    ''' </summary>
    Public Class CurrentSetting
        Public _s As Surface
        Public _b As BeemSetting
    End Class

    ''' <summary>
    ''' Scale is used as pixels per screen unit: sd in CalcRHEED is ScreenDistance·Scale, and the
    ''' scale bar labelled "cm" spans value·Scale pixels.
    ''' </summary>
    Structure BeemSetting
        Public ElectronEnergy As Double
        Public BeemAngle As Double
        Public ScreenDistance As Double
        Public Scale As Double
    End Structure

    Public Enum NetType
        oblique
        rectangular
        rhombic
        square
        hexagonal
    End Enum

    ''' <summary>
    ''' UnitVecAngle is in degrees, and the two lengths are inverted to give the reciprocal basis.
    ''' CalcSuperLatticePoint rounds SS's determinant to an Integer and reduces its entries by Mod,
    ''' so whole-number entries are expected.
    ''' </summary>
    Structure Surface
        Public Material As String
        Public Orientation As String
        Public WoodsNotation As String
        Public UnitVecAngle As Double
        Public UnitVecLengthA As Double
        Public UnitVecLengthB As Double
        Public SS As Matrix
        Public Comment As String
    End Structure

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Map colours: purple main lattice points, red superstructure points, orange origin;
    ''' green-yellow diffraction spots on a black shadow band.
    ''' </summary>
    Private SLBrush As New Drawing.SolidBrush(Drawing.Color.Purple)
    Private SSLBrush As New Drawing.SolidBrush(Drawing.Color.Red)
    Private OBrush As New Drawing.SolidBrush(Drawing.Color.Orange)
    Private RHEEDSPOTBrush As New Drawing.SolidBrush(Drawing.Color.GreenYellow)
    Private RHEEDSHADOWBrush As New Drawing.SolidBrush(Drawing.Color.Black)
    Private ScalePen As New Drawing.Pen(Drawing.Color.Red)
    Private ScaleFont As New Drawing.Font(Drawing.FontFamily.GenericSansSerif, 10, Drawing.GraphicsUnit.Pixel)
    Private ScaleBrush As New Drawing.SolidBrush(Drawing.Color.Red)

    ''' <summary>
    ''' Two pairs of buffers: CalcRHEED draws into whichever bitmap is not on screen and then swaps,
    ''' so a picture box never shows a half-drawn bitmap. The hard-coded centres (250 and 199)
    ''' assume these sizes.
    ''' </summary>
    Private bit1 As New Drawing.Bitmap(500, 300)
    Private bit2 As New Drawing.Bitmap(500, 300)
    Private bitRL1 As New Drawing.Bitmap(400, 400)
    Private bitRL2 As New Drawing.Bitmap(400, 400)

    ''' <summary>
    ''' LoadDataFile's own pipeline calls return early because bLoading is still True; the full
    ''' pipeline then runs here once, in dependency order, after the flag is cleared.
    ''' </summary>
    Private Sub frmRHEED_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bLoading = True
        LoadDataFile()
        bLoading = False

        CalcUnitVector()
        CalcNetType()
        CalcSuperLatticePoint()
        CalcMultiDomain()
        CalcRHEED()
    End Sub

    ''' <summary>
    ''' Besides classifying, enables only the symmetry boxes that suit the net, and every box it
    ''' disables is also unchecked. Unchecking a box fires its CheckedChanged handler, which updates
    ''' its MultiDomain flag and redraws before the caller's later pipeline steps run again.
    ''' </summary>
    Private Sub CalcNetType()
        If bLoading Then Return

        net = NetType.oblique
        ' Comparisons are exact, and later tests override earlier ones. Equal lengths give rhombic
        ' unless the angle is exactly 60 or 120 (hexagonal) or 90 (square); 90 with unequal lengths
        ' gives rectangular.
        If _surface.UnitVecLengthA = _surface.UnitVecLengthB Then
            net = NetType.rhombic
        End If
        If (_surface.UnitVecAngle = 60 Or _surface.UnitVecAngle = 120) And _
            _surface.UnitVecLengthA = _surface.UnitVecLengthB Then
            net = NetType.hexagonal
        End If
        If _surface.UnitVecAngle = 90 And _
            _surface.UnitVecLengthA = _surface.UnitVecLengthB Then
            net = NetType.square
        End If
        If _surface.UnitVecAngle = 90 And _
            _surface.UnitVecLengthA <> _surface.UnitVecLengthB Then
            net = NetType.rectangular
        End If

        Select Case net
            Case NetType.oblique
                chkC3.Enabled = False
                chkC4.Enabled = False
                chkSigma.Enabled = False
                chkC3.Checked = False
                chkC4.Checked = False
                chkSigma.Checked = False
            Case NetType.rectangular
                chkC3.Enabled = False
                chkC4.Enabled = False
                chkSigma.Enabled = True
                chkC3.Checked = False
                chkC4.Checked = False
            Case NetType.rhombic
                chkC3.Enabled = False
                chkC4.Enabled = False
                chkSigma.Enabled = True
                chkC3.Checked = False
                chkC4.Checked = False
            Case NetType.square
                chkC3.Enabled = False
                chkC4.Enabled = True
                chkSigma.Enabled = True
                chkC3.Checked = False
            Case NetType.hexagonal
                chkC3.Enabled = True
                chkC4.Enabled = False
                chkSigma.Enabled = True
                chkC4.Checked = False
        End Select
    End Sub

    ''' <summary>
    ''' Example with the default surface (angle 120, lengths 2.6044): theta is 60, and rotating (0,
    ''' 0.384) by −60° gives A ≈ (0.333, 0.192), 60° from B = (0, 0.384). An angle of 90 gives A =
    ''' (1/UnitVecLengthA, 0). CalcRHEED divides by kunitvectorA.x, so angles of 0 or 180 make that
    ''' divisor zero.
    ''' </summary>
    Private Sub CalcUnitVector()
        If bLoading Then Return

        Dim theta As Double
        theta = 180 - _surface.UnitVecAngle

        kunitvectorA = _
            Matrix.Rotation(-theta * Math.PI / 180).Operate( _
            New Vector(0, 1 / _surface.UnitVecLengthA))
        kunitvectorB = New Vector(0, 1 / _surface.UnitVecLengthB)
    End Sub

    ''' <summary>
    ''' Lists the fractional offsets of superstructure reciprocal points inside one primitive
    ''' reciprocal cell. Each pair (a, b) in [0, det)² is mapped by the adjugate [d −b; −c a] of SS
    ''' and reduced mod det. Example: SS = [1 1; −1 2] gives det 3, ia = (2a − b) mod 3 and ib = (a
    ''' + b) mod 3, so the distinct offsets are (0,0), (2/3,1/3) and (1/3,2/3).
    ''' </summary>
    Private Sub CalcSuperLatticePoint()
        If bLoading Then Return

        Dim i As Integer, a As Integer, b As Integer, ia As Integer, ib As Integer
        Dim det As Integer
        Dim taken() As Boolean
        ' det is rounded into an Integer. Its absolute value is taken, because det sizes the arrays
        ' and bounds both loops; the offsets mod det are the same set for either sign of the
        ' determinant. The identity gives one offset at (0, 0).
        det = Math.Abs(_surface.SS.Determinant())
        ' det² is an upper bound on the offset count; the arrays are trimmed once the real count
        ' is known. A zero determinant leaves no offsets, so only the main lattice gets drawn.
        Max_slp = det * det
        ReDim slp_a(Max_slp - 1)
        ReDim taken(Max_slp - 1)
        i = 0

        For a = 0 To det - 1
            For b = 0 To det - 1
                ia = (_surface.SS.d * a - _surface.SS.b * b) Mod det
                ib = (-_surface.SS.c * a + _surface.SS.a * b) Mod det
                ' VB Mod keeps the sign of the dividend (−1 Mod 3 is −1), so negative remainders
                ' are lifted into [0, det) to index taken correctly.
                Do While ia < 0
                    ia = ia + det
                Loop
                Do While ib < 0
                    ib = ib + det
                Loop
                ' taken marks the pairs already listed, so duplicate images are counted once and
                ' Max_slp ends as the number of distinct offsets.
                ' Example: SS = 2·identity gives det 4, pairs from {0, 2}², four offsets, scaled
                ' below to {0, 0.5}².
                If Not taken(ia * det + ib) Then
                    slp_a(i).x = ia
                    slp_a(i).y = ib
                    taken(ia * det + ib) = True
                    i = i + 1
                End If
            Next b
        Next a

        ' i now holds the number of distinct offsets found.
        Max_slp = i

        ReDim Preserve slp_a(Max_slp - 1)

        ' Converts integer residues to fractions in [0, 1), e.g. residue 2 with det 3 becomes
        ' 0.667.
        For i = 0 To Max_slp - 1
            slp_a(i) = slp_a(i).Multiply(1 / det) 'In Point
        Next i

        ' Converts fractional offsets into Cartesian coordinates using the basis from
        ' CalcUnitVector, so CalcUnitVector must have run first.
        ReDim slp_k(Max_slp - 1)
        For i = 0 To Max_slp - 1
            slp_k(i).x = kunitvectorA.x * slp_a(i).x + kunitvectorB.x * slp_a(i).y 'In Cartesian
            slp_k(i).y = kunitvectorA.y * slp_a(i).x + kunitvectorB.y * slp_a(i).y
        Next i

    End Sub

    ''' <summary>
    ''' Rebuilds slp_D from scratch: slp_k, then one transformed copy of it for each symmetry
    ''' allowed by net and the MultiDomain flags. Each copy applies a rotation or mirror and then
    ''' adds whole basis vectors. That shift keeps each point in the same lattice coset and only
    ''' moves it back near the first cell, because CalcRHEED adds lattice translations anyway. It
    ''' needs net, Max_slp and slp_k from the earlier steps.
    ''' </summary>
    Private Sub CalcMultiDomain()
        If bLoading Then Return

        Dim i As Integer, f1 As Double, f2 As Double, f3 As Double, f4 As Double, f5 As Double
        Dim slp_kR3(), slp_kR4(), slp_kR4M(), slp_kR6(), slp_kR6M(), slp_kR3M(), slp_kM() As Vector

        slp_D = New ArrayList
        slp_D.Add(slp_k)

        ' An oblique net adds nothing, so slp_D holds only slp_k.
        Select Case net
            Case NetType.oblique
            Case NetType.rectangular
                ' For a rectangular net A lies on the x-axis, so x → A.x − x mirrors the offsets
                ' across x = A.x/2 and keeps x within [0, A.x].
                If MultiDomainM Then
                    ReDim slp_kM(Max_slp - 1)
                    For i = 0 To Max_slp - 1
                        slp_kM(i).x = kunitvectorA.x - slp_k(i).x
                        slp_kM(i).y = slp_k(i).y
                    Next i
                    slp_D.Add(slp_kM)
                End If
            Case NetType.rhombic
                If MultiDomainM Then
                    ReDim slp_kM(Max_slp - 1)
                    ' (f1, f2) is A + B. The matrix [f3 f4; f4 −f3]/f5 is the reflection across
                    ' the line along that vector: f3/f5 and f4/f5 are cos 2φ and sin 2φ for its
                    ' direction φ.
                    f1 = kunitvectorA.x + kunitvectorB.x
                    f2 = kunitvectorA.y + kunitvectorB.y
                    f3 = f1 * f1 - f2 * f2
                    f4 = 2 * f1 * f2
                    f5 = f1 * f1 + f2 * f2
                    For i = 0 To Max_slp - 1
                        slp_kM(i).x = (f3 * slp_k(i).x + f4 * slp_k(i).y) / f5
                        slp_kM(i).y = (f4 * slp_k(i).x - f3 * slp_k(i).y) / f5
                    Next i
                    slp_D.Add(slp_kM)
                End If
            Case NetType.square
                ' With both flags, three copies are added (90° rotation, x-mirror, and the x/y
                ' swap across the diagonal), giving four domains with slp_k.
                If MultiDomainR4 And MultiDomainM Then
                    ReDim slp_kR4(Max_slp - 1), slp_kR4M(Max_slp - 1), slp_kM(Max_slp - 1)
                    For i = 0 To Max_slp - 1
                        ' (x, y) → (−y, x) is a 90° rotation, and adding A.x moves the result back
                        ' into the cell.
                        slp_kR4(i).x = kunitvectorA.x - slp_k(i).y
                        slp_kR4(i).y = slp_k(i).x
                        slp_kR4M(i).x = kunitvectorA.x - slp_k(i).x
                        slp_kR4M(i).y = slp_k(i).y
                        ' Swapping components mirrors across the diagonal y = x, which needs no
                        ' shift.
                        slp_kM(i).x = slp_k(i).y
                        slp_kM(i).y = slp_k(i).x
                    Next i
                    slp_D.Add(slp_kR4)
                    slp_D.Add(slp_kR4M)
                    slp_D.Add(slp_kM)
                ElseIf MultiDomainR4 Then
                    ReDim slp_kR4(Max_slp - 1)
                    For i = 0 To Max_slp - 1
                        slp_kR4(i).x = kunitvectorA.x - slp_k(i).y
                        slp_kR4(i).y = slp_k(i).x
                    Next i
                    slp_D.Add(slp_kR4)
                ElseIf MultiDomainM Then
                    ReDim slp_kM(Max_slp - 1)
                    For i = 0 To Max_slp - 1
                        slp_kM(i).x = kunitvectorA.x - slp_k(i).x
                        slp_kM(i).y = slp_k(i).y
                    Next i
                    slp_D.Add(slp_kM)
                End If
            Case NetType.hexagonal
                ' Rotations by 120° (kR3) and 240° (kR6) and mirrors built with YMirror, which
                ' negates x; with both flags five copies are added, six domains in all.
                If MultiDomainR3 And MultiDomainM Then
                    ReDim slp_kR3(Max_slp - 1), slp_kR3M(Max_slp - 1), slp_kR6(Max_slp - 1), slp_kR6M(Max_slp - 1), slp_kM(Max_slp - 1)
                    For i = 0 To Max_slp - 1
                        slp_kR3(i) = Matrix.Rotation(2 * Math.PI / 3).Operate(slp_k(i))
                        ' The sign of x/√3 − y picks whether A or A + B is added to bring the
                        ' rotated point back.
                        If slp_kR3(i).x / Math.Sqrt(3) - slp_kR3(i).y < 0 Then
                            slp_kR3(i) = slp_kR3(i).Add(kunitvectorA)
                        Else
                            slp_kR3(i) = slp_kR3(i).Add(kunitvectorA).Add(kunitvectorB)
                        End If
                        slp_kR6(i) = Matrix.Rotation(4 * Math.PI / 3).Operate(slp_k(i))
                        ' For the 240° rotation the sign of x picks between adding A + B or only
                        ' B.
                        If slp_kR6(i).x < 0 Then
                            slp_kR6(i) = slp_kR6(i).Add(kunitvectorA).Add(kunitvectorB)
                        Else
                            slp_kR6(i) = slp_kR6(i).Add(kunitvectorB)
                        End If
                        slp_kR3M(i) = Matrix.YMirror().Operate(slp_k(i))
                        If slp_kR3M(i).x / Math.Sqrt(3) - slp_kR3M(i).y < 0 Then
                            slp_kR3M(i) = slp_kR3M(i).Add(kunitvectorA)
                        Else
                            slp_kR3M(i) = slp_kR3M(i).Add(kunitvectorA).Add(kunitvectorB)
                        End If
                        slp_kR6M(i) = Matrix.YMirror().Operate( _
                            Matrix.Rotation(2 * Math.PI / 3).Operate(slp_k(i)))
                        slp_kM(i) = Matrix.YMirror().Operate( _
                            Matrix.Rotation(4 * Math.PI / 3).Operate(slp_k(i)))
                        If slp_kM(i).x < 0 Then
                            slp_kM(i) = slp_kM(i).Add(kunitvectorA).Add(kunitvectorB)
                        Else
                            slp_kM(i) = slp_kM(i).Add(kunitvectorB)
                        End If
                    Next i
                    slp_D.Add(slp_kR3)
                    slp_D.Add(slp_kR6)
                    slp_D.Add(slp_kR3M)
                    slp_D.Add(slp_kR6M)
                    slp_D.Add(slp_kM)
                ElseIf MultiDomainR3 Then
                    ReDim slp_kR3(Max_slp - 1), slp_kR6(Max_slp - 1)
                    For i = 0 To Max_slp - 1
                        slp_kR3(i) = Matrix.Rotation(2 * Math.PI / 3).Operate(slp_k(i))
                        If slp_kR3(i).x / Math.Sqrt(3) - slp_kR3(i).y < 0 Then
                            slp_kR3(i) = slp_kR3(i).Add(kunitvectorA)
                        Else
                            slp_kR3(i) = slp_kR3(i).Add(kunitvectorA).Add(kunitvectorB)
                        End If
                        slp_kR6(i) = Matrix.Rotation(4 * Math.PI / 3).Operate(slp_k(i))
                        If slp_kR6(i).x < 0 Then
                            slp_kR6(i) = slp_kR6(i).Add(kunitvectorA).Add(kunitvectorB)
                        Else
                            slp_kR6(i) = slp_kR6(i).Add(kunitvectorB)
                        End If
                    Next i
                    slp_D.Add(slp_kR3)
                    slp_D.Add(slp_kR6)
                ElseIf MultiDomainM Then
                    ReDim slp_kM(Max_slp - 1)
                    For i = 0 To Max_slp - 1
                        ' Mirror only: negate x, then shift with the same test used for the 120°
                        ' rotation.
                        slp_kM(i) = Matrix.YMirror().Operate(slp_k(i))
                        If slp_kM(i).x / Math.Sqrt(3) - slp_kM(i).y < 0 Then
                            slp_kM(i) = slp_kM(i).Add(kunitvectorA)
                        Else
                            slp_kM(i) = slp_kM(i).Add(kunitvectorA).Add(kunitvectorB)
                        End If
                    Next i
                    slp_D.Add(slp_kM)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Draws the reciprocal map and the diffraction screen from slp_D, the basis, the beam settings
    ''' and SampleAngle. It returns before the form exists, since numeric handlers can fire while
    ''' the form is being created. Spots are lattice points (plus offsets) shifted by the beam and
    ''' kept when inside a sphere of radius k1x; they are then projected onto a screen at distance
    ''' sd.
    ''' </summary>
    Private Sub CalcRHEED()
        If Not Me.Created Then Return
        If bLoading Then Return

        Dim grRHEED, grRL As Drawing.Graphics
        Dim a, b, c, d, max_a, max_b, min_a, min_b As Integer
        Dim l As Double
        Dim picscale As Integer = 160
        Dim p, pp, slp_acc As Vector
        Dim K1, d1, d2 As Double

        ' Draw into the bitmap that is not shown; the swap near the end makes it visible.
        If picRHEED.Image Is bit1 Then
            grRHEED = Drawing.Graphics.FromImage(bit2)
        Else
            grRHEED = Drawing.Graphics.FromImage(bit1)
        End If
        If picReciprocalLattice.Image Is bitRL1 Then
            grRL = Drawing.Graphics.FromImage(bitRL2)
        Else
            grRL = Drawing.Graphics.FromImage(bitRL1)
        End If

        grRHEED.Clear(Drawing.Color.DarkGreen)
        grRL.Clear(Drawing.Color.White)

        Dim k1x, k1y, k2x, k2y As Double
        ' Example: ElectronEnergy 10 gives k1x = √(10000 / 1.504) ≈ 81.5, which is also the sphere
        ' radius through k2Abs2.
        k1x = Math.Sqrt(_beemsetting.ElectronEnergy * 1000 / 1.504)
        k1y = 0
        ' Incident direction tilted by BeemAngle degrees; only k2x, the −k1x·cos component, shifts
        ' lattice points below, and k2y fixes the direct-beam marker.
        k2x = -k1x * Math.Cos(_beemsetting.BeemAngle * Math.PI / 180)
        k2y = k1x * Math.Sin(_beemsetting.BeemAngle * Math.PI / 180)

        Dim k2Abs2 As Double = k1x * k1x
        Dim sd As Double = _beemsetting.ScreenDistance * _beemsetting.Scale

        ' Rotating the basis and every domain array by SampleAngle turns the whole lattice, while
        ' the beam stays fixed.
        Dim ro1 As Matrix = Matrix.Rotation(SampleAngle * Math.PI / 180)
        Dim kunit1 As Vector = ro1.Operate(kunitvectorA)
        Dim kunit2 As Vector = ro1.Operate(kunitvectorB)

        Dim adashb As Double, Ld As Double, bdashc As Double
        Dim slp_k2() As Vector
        Dim slp_D2 As New ArrayList

        For c = 0 To slp_D.Count - 1
            ' ArrayList items are Object, so each is cast back to Vector() before indexing.
            ReDim slp_k2(CType(slp_D.Item(c), Vector()).Length - 1)
            For a = 0 To CType(slp_D.Item(c), Vector()).Length - 1
                slp_k2(a) = _
                    ro1.Operate( _
                        CType(slp_D.Item(c), Vector())(a) _
                        )
            Next a
            slp_D2.Add(slp_k2)
        Next c

        ' T1 has kunit1 and kunit2 as columns and maps lattice indices (a, b) to Cartesian; T2
        ' maps Cartesian points back to lattice indices.
        Dim T1 As New Matrix, T2 As Matrix
        T1.a = kunit1.x : T1.c = kunit1.y : T1.b = kunit2.x : T1.d = kunit2.y
        T2 = T1.Inverse()
        ' 250 px (half the bitmap width) divided by Scale gives half the screen width in screen
        ' units.
        adashb = 250 / _beemsetting.Scale
        Ld = _beemsetting.ScreenDistance
        bdashc = 250 / _beemsetting.Scale

        Dim scr, scrxy, scr1, scrxy1, scr2, scrxy2, scr3, scrxy3, scr4, scrxy4 As Vector
        Dim max_x, max_y, min_x, min_y As Integer

        ' Five directions toward the centre and the sides of the screen, scaled to length k1x and
        ' shifted by −k2x in y. Their lattice coordinates under T2 bound the (a, b) range the spot
        ' loops try.
        scr.x = k1x * 0 / Math.Sqrt(Ld * Ld) : scr.y = -k1x * Ld / Math.Sqrt(Ld * Ld) - k2x
        scr1.x = k1x * adashb / Math.Sqrt(adashb * adashb + Ld * Ld) : scr1.y = -k1x * Ld / Math.Sqrt(adashb * adashb + Ld * Ld) - k2x
        scr2.x = k1x * adashb / Math.Sqrt(adashb * adashb + Ld * Ld + bdashc * bdashc) : scr2.y = -k1x * Ld / Math.Sqrt(adashb * adashb + Ld * Ld + bdashc * bdashc) - k2x
        scr3.x = -k1x * adashb / Math.Sqrt(adashb * adashb + Ld * Ld) : scr3.y = -k1x * Ld / Math.Sqrt(adashb * adashb + Ld * Ld) - k2x
        scr4.x = -k1x * adashb / Math.Sqrt(adashb * adashb + Ld * Ld + bdashc * bdashc) : scr4.y = -k1x * Ld / Math.Sqrt(adashb * adashb + Ld * Ld + bdashc * bdashc) - k2x

        scrxy = T2.Operate(scr)
        scrxy1 = T2.Operate(scr1)
        scrxy2 = T2.Operate(scr2)
        scrxy3 = T2.Operate(scr3)
        scrxy4 = T2.Operate(scr4)

        ' Int floors, so each bound is the integer at or below the sampled coordinate.
        max_x = Int(scrxy.x)
        If Int(scrxy1.x) > max_x Then max_x = Int(scrxy1.x)
        If Int(scrxy2.x) > max_x Then max_x = Int(scrxy2.x)
        If Int(scrxy3.x) > max_x Then max_x = Int(scrxy3.x)
        If Int(scrxy4.x) > max_x Then max_x = Int(scrxy4.x)

        max_y = Int(scrxy.y)
        If Int(scrxy1.y) > max_y Then max_y = Int(scrxy1.y)
        If Int(scrxy2.y) > max_y Then max_y = Int(scrxy2.y)
        If Int(scrxy3.y) > max_y Then max_y = Int(scrxy3.y)
        If Int(scrxy4.y) > max_y Then max_y = Int(scrxy4.y)

        min_x = Int(scrxy.x)
        If Int(scrxy1.x) < min_x Then min_x = Int(scrxy1.x)
        If Int(scrxy2.x) < min_x Then min_x = Int(scrxy2.x)
        If Int(scrxy3.x) < min_x Then min_x = Int(scrxy3.x)
        If Int(scrxy4.x) < min_x Then min_x = Int(scrxy4.x)

        min_y = Int(scrxy.y)
        If Int(scrxy1.y) < min_y Then min_y = Int(scrxy1.y)
        If Int(scrxy2.y) < min_y Then min_y = Int(scrxy2.y)
        If Int(scrxy3.y) < min_y Then min_y = Int(scrxy3.y)
        If Int(scrxy4.y) < min_y Then min_y = Int(scrxy4.y)

        ' 200 / picscale · A.x is the 200 px half-width of the map in reciprocal units, since the
        ' map draws picscale/A.x pixels per unit. Two corners give the index range.
        scr.x = 200 / picscale * kunitvectorA.x : scr.y = 200 / picscale * kunitvectorA.x
        scr1.x = -200 / picscale * kunitvectorA.x : scr1.y = 200 / picscale * kunitvectorA.x
        scrxy = T2.Operate(scr)
        scrxy1 = T2.Operate(scr1)

        max_a = Int(Math.Abs(scrxy.x))
        If Int(Math.Abs(scrxy1.x)) > max_a Then max_a = Int(Math.Abs(scrxy1.x))
        max_b = Int(Math.Abs(scrxy.y))
        If Int(Math.Abs(scrxy1.y)) > max_b Then max_b = Int(Math.Abs(scrxy1.y))

        ' Int floors, so the negative ends get one extra index.
        min_a = -max_a - 1
        min_b = -max_b - 1

        For c = 0 To slp_D2.Count - 1
            For a = min_a To max_a
                For b = min_b To max_b
                    p = kunit1.Multiply(a)
                    pp = p.Add(kunit2.Multiply(b))
                    ' The dot offsets 199, 197 and 196 with sizes 3, 7 and 9 all centre dots at
                    ' 200.5, and subtracting y makes +y point up on the map.
                    For d = 0 To slp_D2.Item(c).Length - 1
                        slp_acc = CType(slp_D2.Item(c), Vector())(d).Add(pp)
                        scr = slp_acc.Multiply(picscale / kunitvectorA.x)
                        grRL.FillEllipse(SSLBrush, CSng(199 + scr.x), CSng(199 - scr.y), 3, 3)
                    Next d
                Next b
            Next a
        Next c

        For a = min_a To max_a
            For b = min_b To max_b
                p = kunit1.Multiply(a)
                pp = p.Add(kunit2.Multiply(b))
                scr = pp.Multiply(picscale / kunitvectorA.x)
                grRL.FillEllipse(SLBrush, CSng(197 + scr.x), CSng(197 - scr.y), 7, 7)
            Next b
        Next a
        grRL.FillEllipse(OBrush, 196, 196, 9, 9)

        For c = 0 To slp_D2.Count - 1
            For a = min_x To max_x
                For b = min_y To max_y
                    p = _
                        kunit1.Multiply(a)
                    pp = p.Add(kunit2.Multiply(b))
                    For d = 0 To slp_D2.Item(c).Length - 1

                        slp_acc = CType(slp_D2.Item(c), Vector())(d).Add(pp)

                        ' k1y is zero, so only y changes, by k2x.
                        slp_acc.x = slp_acc.x + k1y
                        slp_acc.y = slp_acc.y + k2x
                        ' Inside the sphere (|v|² < k1x²) with v.y < 0, K1 is the remaining
                        ' negative component. The projection divides by v.y: for v = (0.4, −2), K1
                        ' = −1 and sd = 100, d1 = −20 and d2 = 50, drawn at (230, 200). d2 > 0
                        ' places the spot above row 250.
                        If k2Abs2 > slp_acc.Abs2 And slp_acc.y < 0 Then
                            K1 = -Math.Sqrt(k2Abs2 - slp_acc.Abs2)
                            d1 = slp_acc.x / slp_acc.y * sd
                            d2 = K1 / slp_acc.y * sd
                            grRHEED.FillEllipse(RHEEDSPOTBrush, CSng(250 + d1 - 1), CSng(250 - d2 - 1), 3, 3)
                        End If
                    Next d
                Next b
            Next a
        Next c

        ' Main lattice points without offsets, drawn as larger 5 px spots; the 248 offset with
        ' size 5 centres them at the same 250.5 + d as the 3 px spots.
        For a = min_x To max_x
            For b = min_y To max_y
                p = _
                    kunit1.Multiply(a)
                Dim v1 As Vector = p.Add(kunit2.Multiply(b))

                v1.x = v1.x + k1y
                v1.y = v1.y + k2x

                If k2Abs2 > v1.Abs2 And v1.y < 0 Then
                    K1 = -Math.Sqrt(k2Abs2 - v1.Abs2)
                    d1 = v1.x / v1.y * sd
                    d2 = K1 / v1.y * sd
                    grRHEED.FillEllipse(RHEEDSPOTBrush, CSng(248 + d1), CSng(248 - d2), 5, 5)
                End If
            Next b
        Next a

        ' Drawn after the spots, so the band from row 250 down hides anything projected at or
        ' below the horizon line.
        grRHEED.FillRectangle(RHEEDSHADOWBrush, 0, 250, 500, 50)

        ' k2y/k2x equals −tan(BeemAngle), so l is −tan(BeemAngle)·ScreenDistance·Scale. The 7 px
        ' marker is drawn after the shadow band and stays visible inside it.
        l = k2y / k2x * _beemsetting.ScreenDistance
        l *= _beemsetting.Scale
        grRHEED.FillEllipse(RHEEDSPOTBrush, 247, CSng(250 - l - 3), 7, 7)

        If (_beemsetting.Scale > 0) Then
            Dim unitlength2 As Double
            Dim unit1 As Double

            ' unit1 is the power of ten at or below 100/Scale, so unitlength2 falls in [1, 10) and
            ' is rounded down to 1, 2 or 5. Example: Scale 7 gives 100/7 ≈ 14.3, unit1 = 10 and
            ' ratio 1.43 → 1, so the bar is 10 units, 70 px, labelled "10cm".
            unit1 = Math.Pow(10, Int(Math.Log(100 / _beemsetting.Scale, 10)))
            unitlength2 = 100 / _beemsetting.Scale / unit1

            If unitlength2 < 2 Then
                unitlength2 = 1
            ElseIf unitlength2 < 5 Then
                unitlength2 = 2
            ElseIf unitlength2 < 10 Then
                unitlength2 = 5
            End If

            grRHEED.DrawLine(ScalePen, 100, 275, _
                CSng(100 + unitlength2 * unit1 * _beemsetting.Scale), 275)
            grRHEED.DrawString(Format(unitlength2 * unit1, "") & "cm", _
                ScaleFont, ScaleBrush, New Drawing.RectangleF(150, 280, 100, 20))
        End If

        ' Swap in the freshly drawn bitmaps; the previous ones become the targets of the next
        ' call.
        If picReciprocalLattice.Image Is bitRL1 Then
            picReciprocalLattice.Image = bitRL2
        Else
            picReciprocalLattice.Image = bitRL1
        End If

        If picRHEED.Image Is bit1 Then
            picRHEED.Image = bit2
        Else
            picRHEED.Image = bit1
        End If

        grRHEED.Dispose()
        grRL.Dispose()

    End Sub

    ''' <summary>
    ''' Reads Settings.xml into CurrentSetting when present; a missing or unreadable file leaves cs
    ''' Nothing and the defaults apply. The defaults are an Si(111) 1x1 surface with equal lengths
    ''' at 120° (so hexagonal), an identity SS, and beam values from the controls' current values.
    ''' Then it reads the catalogue and pushes everything into the controls.
    ''' </summary>
    Private Sub LoadDataFile()
        Dim fn As String = Application.StartupPath & "\Settings.xml"
        Dim tr As System.IO.TextReader
        Dim cs As CurrentSetting
        Dim xSer As System.Xml.Serialization.XmlSerializer

        If System.IO.File.Exists(fn) Then
            xSer = New System.Xml.Serialization.XmlSerializer(GetType(CurrentSetting))
            Try
                tr = New System.IO.StreamReader(fn)
                cs = xSer.Deserialize(tr)
                tr.Close()
            Catch ex As Exception
                MessageBox.Show("Error occured during loading setting file.", "Error", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                If Not tr Is Nothing Then
                    tr.Close()
                End If
            End Try
        End If

        If cs Is Nothing Then
            _surface.Material = "Si" : _surface.Orientation = "111" : _surface.WoodsNotation = "1x1"
            _surface.UnitVecAngle = 120.0# : _surface.UnitVecLengthA = 2.6044 : _surface.UnitVecLengthB = 2.6044
            _surface.SS.a = 1 : _surface.SS.b = 0 : _surface.SS.c = 0 : _surface.SS.d = 1
            _surface.Comment = ""
            _beemsetting.ElectronEnergy = numElectronEnergy.Value
            _beemsetting.BeemAngle = numBeemAngle.Value
            _beemsetting.ScreenDistance = numScreenDistance.Value
            _beemsetting.Scale = numImageScale.Value
        Else
            _beemsetting = cs._b
            _surface = cs._s
        End If

        fn = Application.StartupPath & "\Surface.xml"
        ' The extra type list tells the serializer that the ArrayList elements are Surface
        ' structures; SaveSetting builds the same serializer so the files round-trip.
        xSer = New System.Xml.Serialization.XmlSerializer( _
            GetType(ArrayList), New Type() {GetType(Surface)})
        Try
            tr = New System.IO.StreamReader(fn)
            _surfacecollection = xSer.Deserialize(tr)
            tr.Close()
        Catch ex As Exception
            MessageBox.Show("Error occured during loading surface file.", "Error", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not tr Is Nothing Then
                tr.Close()
            End If
        End Try

        If _surfacecollection Is Nothing Then _surfacecollection = New ArrayList()

        ' The material list is filled before its Text is set, so the text matches an entry when
        ' the catalogue holds that material.
        SetMaterial()
        ' Each assignment fires a ValueChanged handler, whose CalcRHEED returns while bLoading is
        ' True. NumericUpDown throws if a stored value lies outside the control's Minimum–Maximum.
        numElectronEnergy.Value = _beemsetting.ElectronEnergy
        numBeemAngle.Value = _beemsetting.BeemAngle
        numImageScale.Value = _beemsetting.Scale
        numScreenDistance.Value = _beemsetting.ScreenDistance
        cmbBulkMaterial.Text = _surface.Material
        cmbOrientation.Text = _surface.Orientation
        cmbWood.Text = _surface.WoodsNotation
        txtComment.Text = _surface.Comment

        ' When called from frmRHEED_Load these return immediately because bLoading is True; Load
        ' runs them again afterwards.
        CalcUnitVector()
        CalcNetType()
        CalcSuperLatticePoint()
        CalcMultiDomain()
        CalcRHEED()
    End Sub

    ''' <summary>
    ''' Writes the current beam and surface to Settings.xml and the whole catalogue to Surface.xml,
    ''' overwriting both. Each file has its own Try, so a failure on the first still attempts the
    ''' second.
    ''' </summary>
    Private Sub SaveSetting()
        Dim tw As System.IO.TextWriter
        Dim cs As New CurrentSetting
        cs._b = _beemsetting
        cs._s = _surface

        Dim fn As String = Application.StartupPath & "\Settings.xml"
        Dim xSer As System.Xml.Serialization.XmlSerializer
        xSer = New System.Xml.Serialization.XmlSerializer(GetType(CurrentSetting))
        Try
            tw = New System.IO.StreamWriter(fn, False)
            xSer.Serialize(tw, cs)
            tw.Close()
        Catch ex As Exception
            MessageBox.Show("Error occured during saving setting file.", "Error", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not tw Is Nothing Then
                tw.Close()
            End If
        End Try

        fn = Application.StartupPath & "\Surface.xml"
        xSer = New System.Xml.Serialization.XmlSerializer( _
            GetType(ArrayList), New Type() {GetType(Surface)})
        Try
            tw = New System.IO.StreamWriter(fn, False)
            xSer.Serialize(tw, _surfacecollection)
            tw.Close()
        Catch ex As Exception
            MessageBox.Show("Error occured during saving surface file.", "Error", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not tw Is Nothing Then
                tw.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Beam settings affect only the projection, so only CalcRHEED reruns.
    ''' </summary>
    Private Sub numElectronEnergy_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numElectronEnergy.ValueChanged
        _beemsetting.ElectronEnergy = numElectronEnergy.Value
        Me.CalcRHEED()
    End Sub

    Private Sub numBeemAngle_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numBeemAngle.ValueChanged
        _beemsetting.BeemAngle = numBeemAngle.Value
        Me.CalcRHEED()
    End Sub

    Private Sub numScreenDistance_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numScreenDistance.ValueChanged
        _beemsetting.ScreenDistance = numScreenDistance.Value
        Me.CalcRHEED()
    End Sub

    Private Sub numImageScale_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numImageScale.ValueChanged
        _beemsetting.Scale = numImageScale.Value
        Me.CalcRHEED()
    End Sub

    ''' <summary>
    ''' Wraps the angle into (−180, 180]: stepping down to −180 becomes 180 and stepping up to 181
    ''' becomes −179. Assigning Value re-enters this handler with the wrapped value.
    ''' </summary>
    Private Sub numSampleAngle_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numSampleAngle.ValueChanged
        If (numSampleAngle.Value = -180) Then numSampleAngle.Value = 180
        If (numSampleAngle.Value = 181) Then numSampleAngle.Value = -179
        SampleAngle = numSampleAngle.Value
        Me.CalcRHEED()
    End Sub

    ''' <summary>
    ''' Lists each distinct material once, in catalogue order; BeginUpdate/EndUpdate avoid
    ''' repainting per item.
    ''' </summary>
    Private Sub SetMaterial()
        Dim i As Integer

        cmbBulkMaterial.BeginUpdate()
        cmbBulkMaterial.Items.Clear()
        For i = 0 To _surfacecollection.Count - 1
            If Not cmbBulkMaterial.Items.Contains(_surfacecollection(i).Material) Then
                cmbBulkMaterial.Items.Add(_surfacecollection(i).Material)
            End If
        Next
        cmbBulkMaterial.EndUpdate()
    End Sub

    ''' <summary>
    ''' Fills orientations for the chosen material and blanks the orientation and Woods text, so
    ''' _surface only changes once a Woods notation is picked.
    ''' </summary>
    Private Sub cmbBulkMaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBulkMaterial.SelectedIndexChanged
        Dim i As Integer
        cmbOrientation.BeginUpdate()
        cmbOrientation.Items.Clear()
        For i = 0 To _surfacecollection.Count - 1
            If _surfacecollection(i).Material = cmbBulkMaterial.Text Then
                If Not cmbOrientation.Items.Contains(_surfacecollection(i).Orientation) Then
                    cmbOrientation.Items.Add(_surfacecollection(i).Orientation)
                End If
            End If
        Next
        cmbOrientation.Text = ""
        cmbOrientation.EndUpdate()
        cmbWood.Text = ""
    End Sub

    ''' <summary>
    ''' Fills the Woods notations that match both the material and the orientation.
    ''' </summary>
    Private Sub cmbOrientation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrientation.SelectedIndexChanged
        Dim i As Integer
        cmbWood.BeginUpdate()
        cmbWood.Items.Clear()
        For i = 0 To _surfacecollection.Count - 1
            If _surfacecollection(i).Material = cmbBulkMaterial.Text AndAlso _
                _surfacecollection(i).Orientation = cmbOrientation.Text Then
                If Not cmbWood.Items.Contains(_surfacecollection(i).WoodsNotation) Then
                    cmbWood.Items.Add(_surfacecollection(i).WoodsNotation)
                End If
            End If
        Next
        cmbWood.Text = ""
        cmbWood.EndUpdate()
    End Sub

    ''' <summary>
    ''' Copies the catalogue entry matching all three texts; with duplicates the last match wins,
    ''' and with none _surface is kept. The whole pipeline then reruns, because lengths, angle and
    ''' SS may all have changed.
    ''' </summary>
    Private Sub cmbWood_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbWood.SelectedIndexChanged
        Dim i As Integer
        For i = 0 To _surfacecollection.Count - 1
            If _surfacecollection(i).Material = cmbBulkMaterial.Text AndAlso _
                _surfacecollection(i).Orientation = cmbOrientation.Text AndAlso _
                _surfacecollection(i).WoodsNotation = cmbWood.Text Then
                _surface = _surfacecollection(i)
                txtComment.Text = _surface.Comment
            End If
        Next
        CalcUnitVector()
        CalcNetType()
        CalcSuperLatticePoint()
        CalcMultiDomain()
        CalcRHEED()
    End Sub

    ''' <summary>
    ''' The offsets themselves do not change, so only the domain copies and the drawing are rebuilt.
    ''' </summary>
    Private Sub chkC3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkC3.CheckedChanged
        MultiDomainR3 = chkC3.Checked
        CalcMultiDomain()
        CalcRHEED()
    End Sub

    Private Sub chkC4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkC4.CheckedChanged
        MultiDomainR4 = chkC4.Checked
        CalcMultiDomain()
        CalcRHEED()
    End Sub

    Private Sub chkSigma_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSigma.CheckedChanged
        MultiDomainM = chkSigma.Checked
        CalcMultiDomain()
        CalcRHEED()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveSetting()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' After the dialog closes, rebuilds the material list from _surfacecollection and restores the
    ''' combo and comment texts from _surface.
    ''' </summary>
    Private Sub btnSurface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSurface.Click
        Dim frm As New frmSurfaceSetting
        frm.ShowDialog(Me)

        SetMaterial()
        cmbBulkMaterial.Text = _surface.Material
        cmbOrientation.Text = _surface.Orientation
        cmbWood.Text = _surface.WoodsNotation
        txtComment.Text = _surface.Comment
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        Dim frm As New frmAbout
        frm.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Suggests a file name from the current surface: "/" becomes "root", "=" is removed and a
    ''' double quote becomes "-". Example: Si, 111, 1x1 gives "Si(111)1x1".
    ''' </summary>
    Private Sub btnSaveRHEED_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveRHEED.Click
        Dim fl As String = _surface.Material & "(" & _surface.Orientation & ")" & _surface.WoodsNotation
        fl = Regex.Replace(fl, "/", "root")
        fl = Regex.Replace(fl, "=", "")
        fl = Regex.Replace(fl, """", "-")

        SaveFileDialog1.FileName = fl
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        fl = SaveFileDialog1.FileName
        Dim ext As String
        Try
            ' The extension picks the format case-insensitively; any other extension is still
            ' saved as BMP. The saved image is the buffer on screen.
            ext = System.IO.Path.GetExtension(fl).ToUpper()
            If ext = ".BMP" Then
                Me.picRHEED.Image.Save(fl, System.Drawing.Imaging.ImageFormat.Bmp)
            ElseIf ext = ".JPG" Then
                Me.picRHEED.Image.Save(fl, System.Drawing.Imaging.ImageFormat.Jpeg)
            ElseIf ext = ".GIF" Then
                Me.picRHEED.Image.Save(fl, System.Drawing.Imaging.ImageFormat.Gif)
            ElseIf ext = ".PNG" Then
                Me.picRHEED.Image.Save(fl, System.Drawing.Imaging.ImageFormat.Png)
            Else
                Me.picRHEED.Image.Save(fl, System.Drawing.Imaging.ImageFormat.Bmp)
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message + ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same naming and format rules as btnSaveRHEED_Click, applied to the reciprocal-lattice map.
    ''' </summary>
    Private Sub btnSaveLEED_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveLEED.Click
        Dim fl As String = _surface.Material & "(" & _surface.Orientation & ")" & _surface.WoodsNotation
        fl = Regex.Replace(fl, "/", "root")
        fl = Regex.Replace(fl, "=", "")
        fl = Regex.Replace(fl, """", "-")

        SaveFileDialog1.FileName = fl
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        fl = SaveFileDialog1.FileName
        Dim ext As String
        Try
            ext = System.IO.Path.GetExtension(fl).ToUpper()
            If ext = ".BMP" Then
                Me.picReciprocalLattice.Image.Save(fl, System.Drawing.Imaging.ImageFormat.Bmp)
            ElseIf ext = ".JPG" Then
                Me.picReciprocalLattice.Image.Save(fl, System.Drawing.Imaging.ImageFormat.Jpeg)
            ElseIf ext = ".GIF" Then
                Me.picReciprocalLattice.Image.Save(fl, System.Drawing.Imaging.ImageFormat.Gif)
            ElseIf ext = ".PNG" Then
                Me.picReciprocalLattice.Image.Save(fl, System.Drawing.Imaging.ImageFormat.Png)
            Else
                Me.picReciprocalLattice.Image.Save(fl, System.Drawing.Imaging.ImageFormat.Bmp)
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message + ex.StackTrace)
        End Try

    End Sub

End Class
