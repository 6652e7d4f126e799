''' <summary>
''' Checks the Bolitas control with xUnit facts, each of which hosts a fresh control on a shown form
''' through Alojar so that a ball's Visible value reflects its property. The seven colour properties
''' are set and read by name through CallByName. Index i in Propiedades is paired with Controls(i).
''' The resize facts set Size and compare every child's Bounds with expected rectangles.
''' </summary>
Public Class BolitasTests

    ''' <summary>
    ''' The order must follow the control's child order, because
    ''' ColourProperty_ShowsAndHidesOnlyItsBall pairs Propiedades(i) with Controls(i).
    ''' </summary>
    Private ReadOnly Propiedades As String() = {"Blanco", "Celeste", "Naranja", "Azul", "Roja", "Amarilla", "Verde"}

    ' The control on a shown form, as a program would host it: a ball only reads as visible there.
    Private Function Alojar() As Bolitas
        Dim formulario As New Form
        Dim control As New Bolitas
        formulario.Controls.Add(control)
        formulario.Show()
        Return control
    End Function

    <Fact>
    Public Sub New_StacksTheSevenPicturesHidden()
        Dim colores As Color() = {Color.White, Color.LightSkyBlue, Color.Orange, Color.Blue, Color.Red, Color.Yellow, Color.Green}
        Dim control = Alojar()
        Assert.Equal(7, control.Controls.Count)
        For i = 0 To 6
            Dim bola = CType(control.Controls(i), PictureBox)
            ' Compares ARGB values, since Color equality also compares names; only the top-left
            ' pixel is sampled.
            Assert.Equal(colores(i).ToArgb(), CType(bola.Image, Bitmap).GetPixel(0, 0).ToArgb())
            ' Each ball must sit strictly below the previous one.
            If i > 0 Then Assert.True(bola.Top > control.Controls(i - 1).Top)
            Assert.False(bola.Visible)
        Next
    End Sub

    <Fact>
    Public Sub ColourProperty_ShowsAndHidesOnlyItsBall()
        Dim control = Alojar()
        For i = 0 To 6
            CallByName(control, Propiedades(i), CallType.Set, True)
            Assert.True(CallByName(control, Propiedades(i), CallType.Get))
            For j = 0 To 6
                Assert.Equal(i = j, control.Controls(j).Visible)
            Next
            CallByName(control, Propiedades(i), CallType.Set, False)
            Assert.False(CallByName(control, Propiedades(i), CallType.Get))
            Assert.False(control.Controls(i).Visible)
        Next
    End Sub

    <Fact>
    Public Sub Resize_GivesEachBallASquareSeventhInItsSlot()
        Dim control = Alojar()
        control.Size = New Size(20, 80)
        ' Each top is i·80/7 rounded, for example 2·80/7 = 22.86 gives 23, and each side is 80/7 =
        ' 11.43 rounded to 11, which fits within the width of 20.
        Dim tops As Integer() = {0, 11, 23, 34, 46, 57, 69}
        For i = 0 To 6
            Assert.Equal(New Rectangle(0, tops(i), 11, 11), control.Controls(i).Bounds)
        Next
    End Sub

    <Fact>
    Public Sub Resize_NarrowCutsTheWidthAndTallerKeepsTheLayout()
        Dim control = Alojar()
        control.Size = New Size(5, 70)
        ' The expected bounds come from the 5×70 size, with slots of 70/7 = 10 and the width cut
        ' to 5, so growing to 30×140 must leave every ball where it was.
        control.Size = New Size(30, 140)
        For i = 0 To 6
            Assert.Equal(New Rectangle(0, i * 10, 5, 10), control.Controls(i).Bounds)
        Next
    End Sub

End Class
