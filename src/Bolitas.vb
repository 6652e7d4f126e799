''' <summary>
''' Shows up to seven coloured ball images stacked in one column, each row taking a seventh of the
''' control's height. The constructor builds each ball through InitBola with its row index, hidden
''' at first, and the seven Boolean properties then show or hide single balls through their Visible
''' flag. The Resize handler lays the column out again, keeping each ball square where the width
''' allows, but only while the control is at most 91 pixels tall.
''' </summary>
Public Class Bolitas

    Private BolaRoja As PictureBox = New PictureBox
    Private BolaAmarilla As PictureBox = New PictureBox
    Private BolaNaranja As PictureBox = New PictureBox
    Private BolaAzul As PictureBox = New PictureBox
    Private BolaVerde As PictureBox = New PictureBox
    Private BolaCeleste As PictureBox = New PictureBox
    Private BolaBlanca As PictureBox = New PictureBox

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()


        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        InitBola(BolaBlanca, My.Resources.Bola_blanca, 0)
        ' The third argument is the row counted from the top, so white sits at row 0 and green at
        ' row 6.
        InitBola(BolaCeleste, My.Resources.Bola_celeste, 1)
        InitBola(BolaNaranja, My.Resources.Bola_naranja, 2)
        InitBola(BolaAzul, My.Resources.Bola_azul, 3)
        InitBola(BolaRoja, My.Resources.Bola_roja, 4)
        InitBola(BolaAmarilla, My.Resources.Bola_amarilla, 5)
        InitBola(BolaVerde, My.Resources.Bola_verde, 6)

    End Sub

    ''' <summary>
    ''' Zoom keeps the image's proportions inside the box. The Double result of Height / 7 is
    ''' rounded into the Integer height, and Top is orden times that rounded height, so with Height
    ''' 70 row 6 starts at 60. Width starts as the full control width until a resize changes it.
    ''' </summary>
    Private Sub InitBola(bola As PictureBox, imagen As Bitmap, orden As Integer)
        ' Inicialización del objeto bola
        bola.SizeMode = PictureBoxSizeMode.Zoom

        bola.Image = imagen

        ' La posición de la bola se establece en la posición interior del formulario
        bola.Height = Me.Height / 7
        bola.Width = Me.Width
        bola.Top = orden * bola.Height
        bola.Left = 0
        bola.Visible = False

        ' Se agrega la bola al formulario
        Me.Controls.Add(bola)
    End Sub

    Private Sub Bolitas_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' Skips the layout when BolaBlanca is not set, and for any height above 91 pixels, in
        ' which case the balls keep their last size and place.
        If Not BolaBlanca Is Nothing AndAlso Me.Height <= 91 Then
            BolaBlanca.Height = Me.Height / 7
            ' Keeps the ball square when the control is wide enough. With Height 91 each ball is
            ' 13 tall, so a width of 20 gives 13 by 13 and a width of 10 gives 13 by 10.
            If BolaBlanca.Height <= Me.Width Then
                BolaBlanca.Width = BolaBlanca.Height
            Else
                BolaBlanca.Width = Me.Width
            End If
            BolaCeleste.Height = Me.Height / 7
            If BolaCeleste.Height <= Me.Width Then
                BolaCeleste.Width = BolaCeleste.Height
            Else
                BolaCeleste.Width = Me.Width
            End If
            ' Tops come from the unrounded multiple of Height / 7 while heights are rounded. With
            ' Height 90 the balls are 13 tall at tops 13, 26, 39, 51, 64 and 77, so BolaAzul and
            ' BolaRoja overlap by one pixel. BolaBlanca keeps Top 0 from InitBola.
            BolaCeleste.Top = Me.Height / 7
            BolaNaranja.Height = Me.Height / 7
            If BolaNaranja.Height <= Me.Width Then
                BolaNaranja.Width = BolaNaranja.Height
            Else
                BolaNaranja.Width = Me.Width
            End If
            BolaNaranja.Top = Me.Height / 7 * 2
            BolaAzul.Height = Me.Height / 7
            If BolaAzul.Height <= Me.Width Then
                BolaAzul.Width = BolaAzul.Height
            Else
                BolaAzul.Width = Me.Width
            End If
            BolaAzul.Top = Me.Height / 7 * 3
            BolaRoja.Height = Me.Height / 7
            If BolaRoja.Height <= Me.Width Then
                BolaRoja.Width = BolaRoja.Height
            Else
                BolaRoja.Width = Me.Width
            End If
            BolaRoja.Top = Me.Height / 7 * 4
            BolaAmarilla.Height = Me.Height / 7
            If BolaAmarilla.Height <= Me.Width Then
                BolaAmarilla.Width = BolaAmarilla.Height
            Else
                BolaAmarilla.Width = Me.Width
            End If
            BolaAmarilla.Top = Me.Height / 7 * 5
            BolaVerde.Height = Me.Height / 7
            If BolaVerde.Height <= Me.Width Then
                BolaVerde.Width = BolaVerde.Height
            Else
                BolaVerde.Width = Me.Width
            End If
            BolaVerde.Top = Me.Height / 7 * 6
        End If

    End Sub
    ''' <summary>
    ''' Each colour property reads and writes only its own ball's Visible flag. In Windows Forms the
    ''' getter also returns False while this control itself is not shown.
    ''' </summary>
    Public Property Blanco As Boolean
        Get
            Return BolaBlanca.Visible
        End Get
        Set(value As Boolean)
            BolaBlanca.Visible = value
        End Set
    End Property
    Public Property Celeste As Boolean
        Get
            Return BolaCeleste.Visible
        End Get
        Set(value As Boolean)
            BolaCeleste.Visible = value
        End Set
    End Property
    Public Property Naranja As Boolean
        Get
            Return BolaNaranja.Visible
        End Get
        Set(value As Boolean)
            BolaNaranja.Visible = value
        End Set
    End Property
    Public Property Azul As Boolean
        Get
            Return BolaAzul.Visible
        End Get
        Set(value As Boolean)
            BolaAzul.Visible = value
        End Set
    End Property
    Public Property Roja As Boolean
        Get
            Return BolaRoja.Visible
        End Get
        Set(value As Boolean)
            BolaRoja.Visible = value
        End Set
    End Property
    Public Property Amarilla As Boolean
        Get
            Return BolaAmarilla.Visible
        End Get
        Set(value As Boolean)
            BolaAmarilla.Visible = value
        End Set
    End Property
    Public Property Verde As Boolean
        Get
            Return BolaVerde.Visible
        End Get
        Set(value As Boolean)
            BolaVerde.Visible = value
        End Set
    End Property

End Class
