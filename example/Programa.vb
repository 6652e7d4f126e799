Module Programa

    ' Shows one Bolitas control with the balls whose colour properties are named on the command line,
    ' for example: Roja Verde
    Sub Main(args As String())
        Dim control As New Bolitas.Bolitas
        For Each nombre In args
            CallByName(control, nombre, CallType.Set, True)
        Next
        Dim formulario As New Form With {.Text = "Bolitas"}
        formulario.Controls.Add(control)
        Application.Run(formulario)
    End Sub

End Module
