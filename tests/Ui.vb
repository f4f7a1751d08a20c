' The windows share one display and the files beside the program, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Works the program's windows as a user would. Modal boxes are answered from a Windows Forms timer: while a
''' modal box is up, each tick hands the next step to the message loop (Mono raises no further Tick while a Tick
''' handler waits in a modal box, so the steps run through BeginInvoke instead).
''' </summary>
Module Ui
    Function Top() As Form
        Return Application.OpenForms(Application.OpenForms.Count - 1)
    End Function

    Function Find(Of T As Control)(parent As Control, Optional text As String = Nothing) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T AndAlso (text Is Nothing OrElse c.Text = text) Then Return c
            Dim inner As T = Find(Of T)(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>Clicks the button with this text on the newest window.</summary>
    Sub Press(text As String)
        Find(Of Button)(Top(), text).PerformClick()
    End Sub

    ''' <summary>
    ''' Runs action, answering the modal boxes it opens with steps, in order. A step that fails, or a modal box
    ''' that no step is left to answer, closes the boxes and fails the test.
    ''' </summary>
    Sub Modal(action As Action, ParamArray steps() As Action)
        Dim queue As New Queue(Of Action)(steps)
        Dim failure As Exception = Nothing
        Dim pending As Boolean, idle As Integer
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                If pending OrElse Application.OpenForms.Count = 0 OrElse Not Top().Modal Then Return
                If failure Is Nothing AndAlso queue.Count = 0 Then
                    idle += 1
                    If idle > 40 Then failure = New Exception("No step answers the box '" & Top().Text & "'.")
                End If
                If failure IsNot Nothing Then
                    Top().Close()
                ElseIf queue.Count > 0 Then
                    Dim nextStep As Action = queue.Dequeue()
                    pending = True
                    Top().BeginInvoke(New Action(
                        Sub()
                            pending = False
                            idle = 0
                            Try
                                nextStep()
                            Catch ex As Exception
                                If failure Is Nothing Then failure = ex
                            End Try
                        End Sub))
                End If
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Throw failure
        Assert.Empty(queue)
    End Sub

    ''' <summary>Counts the pixels of this colour, in area or in the whole image.</summary>
    Function Count(image As Image, color As Color, Optional area As Rectangle = Nothing) As Integer
        Dim bmp As Bitmap = image, n As Integer
        If area.IsEmpty Then area = New Rectangle(0, 0, bmp.Width, bmp.Height)
        For y As Integer = area.Top To area.Bottom - 1
            For x As Integer = area.Left To area.Right - 1
                If bmp.GetPixel(x, y).ToArgb() = color.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    ''' <summary>A copy of every pixel, to compare a picture before and after a change.</summary>
    Function Pixels(image As Image) As Integer()
        Dim bmp As Bitmap = image
        Dim all As New List(Of Integer)
        For y As Integer = 0 To bmp.Height - 1
            For x As Integer = 0 To bmp.Width - 1
                all.Add(bmp.GetPixel(x, y).ToArgb())
            Next
        Next
        Return all.ToArray()
    End Function
End Module

''' <summary>
''' Each test starts the program with no Settings.xml beside it, and leaves the shipped Surface.xml as it was.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected Shared ReadOnly Shipped As String = IO.File.ReadAllText(Beside("Surface.xml"))
    Protected Main As frmRHEED

    Sub New()
        IO.File.Delete(Beside("Settings.xml"))
    End Sub

    Protected Shared Function Beside(name As String) As String
        Return IO.Path.Combine(Application.StartupPath, name)
    End Function

    ''' <summary>Opens the main window as the program's start does; steps answer the boxes it opens.</summary>
    Protected Function Start(ParamArray steps() As Action) As frmRHEED
        Main = New frmRHEED
        Modal(AddressOf Main.Show, steps)
        Return Main
    End Function

    ''' <summary>Starts with a Settings.xml that holds this surface and the default beam.</summary>
    Protected Function StartWith(angle As Double, lengthA As Double, lengthB As Double,
                                 a As Integer, b As Integer, c As Integer, d As Integer) As frmRHEED
        Dim cs As New frmRHEED.CurrentSetting
        cs._s.Material = "Test" : cs._s.Orientation = "111" : cs._s.WoodsNotation = "test"
        cs._s.UnitVecAngle = angle : cs._s.UnitVecLengthA = lengthA : cs._s.UnitVecLengthB = lengthB
        cs._s.SS.a = a : cs._s.SS.b = b : cs._s.SS.c = c : cs._s.SS.d = d
        cs._b.ElectronEnergy = 15 : cs._b.BeemAngle = 2.6 : cs._b.ScreenDistance = 20 : cs._b.Scale = 50
        Using w As New IO.StreamWriter(Beside("Settings.xml"))
            Call New Xml.Serialization.XmlSerializer(GetType(frmRHEED.CurrentSetting)).Serialize(w, cs)
        End Using
        Return Start()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        IO.File.Delete(Beside("Settings.xml"))
        IO.File.WriteAllText(Beside("Surface.xml"), Shipped)
    End Sub
End Class
