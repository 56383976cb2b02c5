Imports System.Reflection
''' <summary>
''' Helpers shared by the tests of both programs: answer the message boxes an action opens and
''' send clicks and keys to controls.
''' </summary>
Module Pantalla
    ' Runs the action and answers each message box it opens; returns their texts.
    Function Mensajes(accion As Action, Optional respuesta As DialogResult = DialogResult.OK) As List(Of String)
        Dim textos As New List(Of String)
        Dim reloj As New Timer With {.Interval = 50}
        AddHandler reloj.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       Dim campo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       If campo IsNot Nothing And f.Visible Then
                                           textos.Add(CStr(campo.GetValue(f)))
                                           f.DialogResult = respuesta
                                       End If
                                   Next
                               End Sub
        reloj.Start()
        accion()
        reloj.Stop()
        Return textos
    End Function

    ' A mouse click on a cell: Mono's grid makes it current and raises CellClick on the press.
    Sub Clic(grilla As DataGridView, columna As Integer, fila As Integer)
        grilla.FirstDisplayedScrollingColumnIndex = columna
        Dim celda = grilla.GetCellDisplayRectangle(columna, fila, False)
        Llamar(grilla, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, celda.X + celda.Width \ 2, celda.Y + celda.Height \ 2, 0))
    End Sub

    Sub Enter(control As Control)
        Llamar(control, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
    End Sub

    Sub Soltar(control As Control, tecla As Keys)
        Llamar(control, "OnKeyUp", New KeyEventArgs(tecla))
    End Sub

    Private Sub Llamar(control As Control, metodo As String, argumento As EventArgs)
        control.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {argumento.GetType()}, Nothing).Invoke(control, {argumento})
    End Sub

End Module
