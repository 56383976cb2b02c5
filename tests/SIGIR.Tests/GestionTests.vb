Public Class GestionTests
    <Fact>
    Sub UsuariosF_crea_y_edita_un_usuario_que_entra_y_Usuarios_lo_busca_y_borra()
        Dim principal = Iniciar()
        principal.UsuariosToolStripMenuItem.PerformClick()
        Dim lista = Formas.Usuarios
        lista.BotonAgregar.PerformClick()
        Dim f = Formas.UsuariosF
        f.ID.Text = "diez"
        f.Nombres.Text = "Prueba"
        f.Usuario.Text = "prueba"
        f.Clave.Text = "clave1"
        ' Type 3 is the one the title later shows as Operador.
        f.TipoUsuario.SelectedValue = 3
        Assert.Equal({"Error: El campo ID debe ser númerico"}, Mensajes(Sub() f.Guardar.PerformClick()))
        f.ID.Text = "10"
        Assert.Equal({"Registro Creado"}, Mensajes(Sub() f.Guardar.PerformClick()))
        f.Close()
        ' The list form is disabled while its edit form is open (see the Camaras test) and enabled
        ' again once that form closes.
        Assert.True(lista.Enabled)

        lista.InputBuscarUsuarios.Text = "prueba"
        lista.BotonBuscar.PerformClick()
        Assert.Equal({"prueba"}, Columna(lista.dataGriewUsuarios, 2))
        ' Logging in as the new user changes the session user, which is why the first delete click
        ' below is refused.
        Assert.Empty(Entrar("prueba", "clave1"))
        Assert.EndsWith(" - Prueba - Operador", principal.Text)
        ' An Operador session does not get the Configuracion menu item.
        Assert.False(principal.ConfiguracionToolStripMenuItem.Available)

        ' Column 5 is the edit link. It opens UsuariosF filled from the row, including the
        ' password in clear.
        Clic(lista.dataGriewUsuarios, 5, 0)
        f = Formas.UsuariosF
        Assert.Equal({"Prueba", "clave1", "3"}, {f.Nombres.Text, f.Clave.Text, f.TipoUsuario.SelectedValue.ToString})
        f.Nombres.Text = "Prueba Dos"
        Assert.Equal({"Registro Actualizado"}, Mensajes(Sub() f.Guardar.PerformClick()))
        f.Close()
        Assert.Equal({"Prueba Dos"}, Columna(lista.dataGriewUsuarios, 1))

        ' The user of the session cannot delete itself; another one can.
        Assert.Equal("No puede elminar este usaurio", Mensajes(Sub() Clic(lista.dataGriewUsuarios, 6, 0), DialogResult.Yes).Last())
        ' Logging back in as admin changes the session user, so the same delete click, answered
        ' Yes, now removes the row. The search filter is still applied, so the grid held only that
        ' row.
        Entrar("admin", "admin")
        Mensajes(Sub() Clic(lista.dataGriewUsuarios, 6, 0), DialogResult.Yes)
        Assert.Equal(0, lista.dataGriewUsuarios.Rows.Count)
    End Sub

    <Fact>
    Sub Camaras_lista_busca_y_borra_y_CamarasF_crea_y_edita()
        Iniciar().CamarasToolStripMenuItem.PerformClick()
        Dim lista = Formas.Camaras
        ' Take(2) limits the check to the seeded first rows, so cameras added by other tests
        ' sharing the database do not affect it.
        Assert.Equal({"Entrada", "Salida"}, Columna(lista.dataGriew, 1).Take(2))
        lista.BotonAgregar.PerformClick()
        Assert.False(lista.Enabled)
        Dim f = Formas.CamarasF
        f.ID.Text = "tres"
        f.Nombres.Text = "Lateral"
        Assert.Equal({"Error: El campo ID debe ser númerico"}, Mensajes(Sub() f.Guardar.PerformClick()))
        f.ID.Text = "3"
        ' The type was left unset; the search shows the saved camera as Salida.
        Assert.Equal({"Registro Creado"}, Mensajes(Sub() f.Guardar.PerformClick()))
        f.Close()

        ' The search matches "later" against the name Lateral regardless of case.
        lista.InputBuscar.Text = "later"
        lista.BotonBuscar.PerformClick()
        Assert.Equal({"Salida"}, Columna(lista.dataGriew, 2))
        Clic(lista.dataGriew, 3, 0)
        f = Formas.CamarasF
        Assert.Equal("Lateral", f.Nombres.Text)
        ' Type index 0 is saved and listed as Ingreso.
        f.Tipo.SelectedIndex = 0
        Assert.Equal({"Registro Actualizado"}, Mensajes(Sub() f.Guardar.PerformClick()))
        f.Close()
        Assert.Equal({"Ingreso"}, Columna(lista.dataGriew, 2))

        ' Column 4 deletes. Answering No keeps the row, and only the Yes answer below removes it.
        Mensajes(Sub() Clic(lista.dataGriew, 4, 0), DialogResult.No)
        Assert.Equal(1, lista.dataGriew.Rows.Count)
        Mensajes(Sub() Clic(lista.dataGriew, 4, 0), DialogResult.Yes)
        Assert.Equal(0, lista.dataGriew.Rows.Count)
    End Sub

    <Fact>
    Sub Categorias_lista_busca_y_borra_y_CategoriasF_crea_y_edita()
        Iniciar().CategoriasToolStripMenuItem.PerformClick()
        Dim lista = Formas.Categorias
        ' The seeded data has three categories.
        Assert.Equal(3, lista.dataGriew.Rows.Count)
        lista.BotonAgregar.PerformClick()
        Dim f = Formas.CategoriasF
        f.ID.Text = "nueve"
        f.Nombres.Text = "Bus"
        f.Descripcion.Text = "Transporte"
        f.Precio.Text = "7000"
        ' The message names ID and Orden together, even though only ID is wrong here.
        Assert.Equal({"Error: El campo ID y Orden deben ser númericos"}, Mensajes(Sub() f.Guardar.PerformClick()))
        f.ID.Text = "9"
        Assert.Equal({"Registro Creado"}, Mensajes(Sub() f.Guardar.PerformClick()))
        f.Close()

        lista.InputBuscar.Text = "transp"
        lista.BotonBuscar.PerformClick()
        ' "transp" matches the description, not the name, yet the row is found.
        Assert.Equal({"Bus"}, Columna(lista.dataGriew, 1))
        ' Column 4 edits and column 5 deletes in this grid.
        Clic(lista.dataGriew, 4, 0)
        f = Formas.CategoriasF
        Assert.Equal({"Bus", "7000"}, {f.Nombres.Text, f.Precio.Text})
        f.Nombres.Text = "Buseta"
        Assert.Equal({"Registro Actualizado"}, Mensajes(Sub() f.Guardar.PerformClick()))
        f.Close()
        Assert.Equal({"Buseta"}, Columna(lista.dataGriew, 1))

        Mensajes(Sub() Clic(lista.dataGriew, 5, 0), DialogResult.Yes)
        Assert.Equal(0, lista.dataGriew.Rows.Count)
    End Sub

    <Fact>
    Sub Autorizaciones_lista_activas_y_AutorizacionesF_crea_y_edita()
        Iniciar().AutorizacionesToolStripMenuItem.PerformClick()
        Dim lista = Formas.Autorizaciones
        ' By default only active authorizations are listed; checking Desactivados adds the
        ' inactive ones.
        Assert.Equal({"Activo"}, Columna(lista.dataGriew, 2).Distinct())
        lista.Desactivados.Checked = True
        Assert.Contains("Inactivo", Columna(lista.dataGriew, 2))
        lista.BotonAgregar.PerformClick()
        Dim f = Formas.AutorizacionesF
        f.Placa.Text = "QWE111"
        f.Cantidad.Text = "cinco"
        Assert.Equal({"Error: El campo Cantidad aperturas debe ser númerico"}, Mensajes(Sub() f.Guardar.PerformClick()))
        f.Cantidad.Text = "5"
        Assert.Equal({"Registro Creado"}, Mensajes(Sub() f.Guardar.PerformClick()))
        ' The ID field is filled in only after the record is created.
        Assert.NotEqual("", f.ID.Text)
        f.Close()

        lista.InputBuscar.Text = "QWE"
        lista.BotonBuscar.PerformClick()
        ' Columns 1 to 4 are joined: plate, state, 0 and the quantity 5 just saved.
        Assert.Equal({"QWE111|Activo|0|5"}, lista.dataGriew.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells(1).Value, r.Cells(2).Value, r.Cells(3).Value, r.Cells(4).Value)))
        Clic(lista.dataGriew, 7, 0)
        f = Formas.AutorizacionesF
        Assert.Equal("QWE111", f.Placa.Text)
        f.Cantidad.Text = "8"
        Assert.Equal({"Registro Actualizado"}, Mensajes(Sub() f.Guardar.PerformClick()))
        f.Close()
        Assert.Equal({"8"}, Columna(lista.dataGriew, 4))

        ' Column 9 switches the row to Inactivo. The row stays listed because Desactivados is
        ' still checked on the same default instance.
        Clic(lista.dataGriew, 9, 0)
        Assert.Equal({"Inactivo"}, Columna(lista.dataGriew, 2))
        Mensajes(Sub() Clic(lista.dataGriew, 8, 0), DialogResult.Yes)
        Assert.Equal(0, lista.dataGriew.Rows.Count)
    End Sub
End Class
