Imports System.IO
Imports System.Reflection

''' <summary>
''' The search dialogs of ClassBusquedas, the fingerprint forms and the forms of configuration, help
''' and requests, against the test database (user 9001 of branch 1 is created here).
''' </summary>
Public Class BusquedasTests

    Public Sub New()
        ' Runs before each test: the database host comes from DB_HOST and falls back to the
        ' loopback address, and the session belongs to user 9001 of branch 1.
        IP_System = If(Environment.GetEnvironmentVariable("DB_HOST"), "127.0.0.1")
        IDSucursal = 1
        IDUsuario = 9001
        IDUsuarioSuc = 1
    End Sub

    Private Shared Sub CrearUsuario()
        ' REPLACE overwrites the row on every run instead of failing on the duplicate id; the
        ' password is stored as MD5('uno'), which the password test checks against.
        Ejecutar("REPLACE INTO usuario SET id_usuario = 9001, id_sucursal = 1, usuario = 'prueba9001', password = MD5('uno'), nombre = 'ANA', apellido = 'PEREZ', caja = 0, id_perfil = 1, id_tipousuario = 2, status = 1")
    End Sub

    Private Shared Function Valor(sql As String) As String
        Return New ClassConexion().DevolverCAMPO("BusquedasTests", sql)
    End Function

    Private Shared Sub Ejecutar(sql As String)
        ' Call is needed because a Visual Basic statement can't start with New.
        Call New ClassConexion().manipuladorDatos(sql)
    End Sub

    ''' <summary>
    ''' Runs accion, which may open modal windows: every message box is answered with its default
    ''' button, and after esperaMs the first open T is handed to dialogo.
    ''' </summary>
    Private Shared Sub Atender(Of T As Form)(accion As Action, Optional dialogo As Action(Of T) = Nothing, Optional esperaMs As Integer = 0)
        ' The start time lets the dialog be handed over only once esperaMs has passed.
        Dim inicio As Date = Now
        Mientras(accion, Sub()
                             For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                 ' Only a window whose type is exactly Form and has an
                                 ' AcceptButton counts as a message box; its default button is
                                 ' clicked.
                                 If f.GetType() Is GetType(Form) AndAlso f.AcceptButton IsNot Nothing Then
                                     f.AcceptButton.PerformClick()
                                 ElseIf TypeOf f Is T AndAlso dialogo IsNot Nothing AndAlso (Now - inicio).TotalMilliseconds >= esperaMs Then
                                     ' dialogo is cleared before it is called, so it runs only
                                     ' once even if the dialog stays open across later checks.
                                     Dim d As Action(Of T) = dialogo
                                     dialogo = Nothing
                                     d(DirectCast(f, T))
                                 End If
                             Next
                         End Sub, 100)
    End Sub

    ''' <summary>The key as the user presses it in the dialog.</summary>
    Private Shared Sub Tecla(f As Form, k As Keys)
        ' ProcessCmdKey is protected and is looked up on FormConsultaGeneral, so f must be that
        ' form or derive from it; the key goes through the form's command-key handling as a real
        ' key press would.
        GetType(FormConsultaGeneral).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {New Message(), k})
    End Sub

    <Fact>
    Public Sub MuestraUsuario_FiltraAlEscribirYDevuelveLaFilaElegida_EscapeNoDevuelveNada()
        Dim dt As New DataTable
        dt.Columns.Add("ID_USUARIO", GetType(Integer))
        dt.Columns.Add("ID_SUCURSAL", GetType(Integer))
        dt.Columns.Add("NOMBRE", GetType(String))
        dt.Rows.Add(1, 1, "ANA")
        dt.Rows.Add(7, 3, "LUIS")
        Using forma As New Form, tb As New TextBox, nombre As New TextBox, suc As New Label
            forma.Controls.AddRange({tb, nombre, suc})
            Dim filas As Integer, idVisible As Boolean = True
            Atender(Of FormConsultaUsuarios)(Sub() ClassBusquedas.MuestraUsuario(dt, tb, nombre, suc, 0, 2, 1, forma, 0, True),
                                             Sub(f)
                                                 idVisible = f.DataGridConsulta.Columns("ID_USUARIO").Visible
                                                 ' Lower-case "lu" must still leave LUIS as the only
                                                 ' row, so the filter ignores case.
                                                 f.txtBuscar.Text = "lu"
                                                 filas = f.DataGridConsulta.Rows.Count
                                                 Tecla(f, Keys.Enter)
                                             End Sub)
            Assert.False(idVisible)
            Assert.Equal(1, filas)
            ' The boxes get the chosen row's id, name and branch: 7, LUIS and 3.
            Assert.Equal({"7", "LUIS", "3"}, {tb.Text, nombre.Text, suc.Text})

            ' The same search closed with Escape must leave the values of the earlier pick
            ' untouched.
            Atender(Of FormConsultaUsuarios)(Sub() ClassBusquedas.MuestraUsuario(dt, tb, nombre, suc, 0, 2, 1, forma, 0, True),
                                             Sub(f) Tecla(f, Keys.Escape))
            Assert.Equal({"7", "LUIS", "3"}, {tb.Text, nombre.Text, suc.Text})
        End Using
    End Sub

    <Fact>
    Public Sub Buscar_PorUnaColumnaNumericaFiltraLasFilas()
        Dim dt As New DataTable
        dt.Columns.Add("NUM", GetType(Integer))
        dt.Columns.Add("NOMBRE", GetType(String))
        dt.Rows.Add(12, "POLLO")
        dt.Rows.Add(7, "PAPAS")
        Using cb As New ComboBox, cbBool As New ComboBox, dtp As New DateTimePicker, grid As New DataGridView
            ClassBusquedas.CargarCriteriosDeBusqueda(dt, cb)
            cb.SelectedIndex = 0
            ' An empty string is what Buscar returns here; typing 12 in the numeric column leaves
            ' only POLLO.
            Assert.Equal("", ClassBusquedas.Buscar(cb, cbBool, dt, "12", dtp, grid))
            Assert.Equal(1, DirectCast(grid.DataSource, BindingSource).Count)
        End Using
    End Sub

    <Fact>
    Public Sub MuestraMovimientoInventario_BuscaPorElCriterioIndicado()
        Dim dt As New DataTable
        dt.Columns.Add("NUM", GetType(Integer))
        dt.Columns.Add("NOMBRE", GetType(String))
        dt.Columns.Add("CLAVE", GetType(String))
        dt.Rows.Add(5, "POLLO", "P1")
        dt.Rows.Add(6, "PAPAS", "X9")
        Using forma As New Form, id As New Label, texto As New TextBox
            forma.Controls.AddRange({id, texto})
            Atender(Of FormConsultaMovimientoInventario)(Sub() ClassBusquedas.MuestraMovimientoInventario(dt, id, texto, 0, 1, forma, 5, 2),
                                                         Sub(f)
                                                             ' "x9" matches only the CLAVE value X9, so Enter
                                                             ' returns PAPAS and its id, 6.
                                                             f.txtBuscar.Text = "x9"
                                                             Tecla(f, Keys.Enter)
                                                         End Sub)
            Assert.Equal({"6", "PAPAS"}, {id.Text, texto.Text})
        End Using
    End Sub

    <Fact>
    Public Sub Huella_SeRegistraYSoloAceptaElMismoDedo()
        CrearUsuario()
        Ejecutar("DELETE FROM usuario_huella WHERE id_usuario = 9001")
        ' Two temp files with different bytes stand for two fingers; DPFP_SAMPLE_FILE chooses
        ' which one is read.
        Dim dedo As String = Path.GetTempFileName(), otroDedo As String = Path.GetTempFileName()
        File.WriteAllBytes(dedo, {1, 2, 3, 4})
        File.WriteAllBytes(otroDedo, {9, 8, 7})
        Environment.SetEnvironmentVariable("DPFP_SAMPLE_FILE", dedo)
        ' No dialog callback is given, so only message boxes are answered while enrolment runs
        ' modally.
        Atender(Of Form)(Sub()
                             Dim ventana As New EnrollmentForm With {.idUser = "9001", .idUserSuc = "1", .dedo = "indice_der"}
                             ventana.ShowDialog()
                         End Sub)
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM usuario_huella WHERE id_usuario = 9001 AND id_usuariosucursal = 1 AND dedo = 'indice_der' AND status = 1"))

        Dim huella As New ClassHuella, valido As Boolean
        ' The enrolled finger matches: the result is true and validoHuella is 1.
        Atender(Of Form)(Sub() valido = huella.validarHuella("9001", "1"))
        Assert.True(valido)
        Assert.Equal(1, validoHuella)

        Environment.SetEnvironmentVariable("DPFP_SAMPLE_FILE", otroDedo)
        ' With the other finger the verification window is closed after 3 s; the result is false
        ' and validoHuella is 2.
        Atender(Of VerificationForm)(Sub() valido = huella.validarHuella("9001", "1"), Sub(f) f.Close(), 3000)
        Assert.False(valido)
        Assert.Equal(2, validoHuella)
    End Sub

    <Fact>
    Public Sub MiUsuario_GuardaLosDatosPropios()
        CrearUsuario()
        Using f As New FormMiUsuario
            f.Show()
            ' Opening the form loads the user's own name.
            Assert.Equal("ANA", f.txtNombre.Text)
            f.txtNombre.Text = "ANABEL"
            f.txtTelefono.Text = "5551234"
            Atender(Of Form)(Sub() f.btnGuardar.PerformClick())
        End Using
        Assert.Equal("ANABEL 5551234", Valor("SELECT CONCAT(nombre, ' ', telefonousuario) FROM usuario WHERE id_usuario = 9001"))
    End Sub

    <Fact>
    Public Sub ActualizacionUsuario_CambiaLaContrasenaSoloConLaActual()
        CrearUsuario()
        Using f As New FormActualizacionUsuario
            ' The login name is set before Show.
            Usuario = "prueba9001"
            f.Show()
            ' A wrong current password must leave the stored MD5('uno') as it was.
            f.txtPasswordActual.Text = "equivocada"
            f.txtPasswordNueva.Text = "dos"
            f.txtConfirmar.Text = "dos"
            Atender(Of Form)(Sub() f.btnGuardar.PerformClick())
            Assert.Equal("1", Valor("SELECT COUNT(*) FROM usuario WHERE id_usuario = 9001 AND password = MD5('uno')"))
            f.txtPasswordActual.Text = "uno"
            ' With the right current password, the new one 'dos' is stored.
            Atender(Of Form)(Sub() f.btnGuardar.PerformClick())
        End Using
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM usuario WHERE id_usuario = 9001 AND usuario = 'prueba9001' AND password = MD5('dos')"))
    End Sub

    <Fact>
    Public Sub ConfiguracionYPlaneacion_DanElReordenQueLeeFormPedidos()
        Ejecutar("REPLACE INTO articulo SET id_articulo = 9001, nombre = 'PAN PRUEBA', status = 1")
        Ejecutar("DELETE FROM pedidoplaneacion WHERE id_sucursal = 1")
        Dim configuracion As Object
        Using f As New FormPedidoConfiguracion
            f.Show()
            ' A new configuration is created, and its id is kept for the planning form.
            f.btnNueva.PerformClick()
            configuracion = f.cmbConfiguracion.SelectedValue
            f.lbIDArticulo.Text = "9001"
            f.txtCantidad.Text = "3"
            ' Quantity 3 and range 5 give the reorder 3 × 5 = 15.0000 that the query below
            ' expects.
            f.txtRango.Text = "5"
            f.btnAgregar.PerformClick()
            Assert.Equal(1, f.DataGridDetalle.Rows.Count)
        End Using
        Using f As New FormPlaneacionPedidoDias
            f.Show()
            f.dtpFecha.Value = Today
            ' The configuration is planned for today, the date the reorder query filters on.
            f.cmbConfiguracion.SelectedValue = configuracion
            f.btnAgregar.PerformClick()
        End Using
        ' The reorder subquery of FormPedidos for article 9001.
        Assert.Equal("15.0000", Valor("select truncate(CANTIDAD * RANGO,4) from pedidoplaneacion pp " &
                                      " inner join pedidoconfiguracion pc on (pp.ID_CONFIGURACIONPEDIDO = pc.ID_PEDIDOCONFIGURACION and pp.id_sucursal = pc.id_sucursal) " &
                                      " inner join pedidoconfiguraciondetalle pcd on (pcd.ID_PEDIDOCONFIGURACION = pc.ID_PEDIDOCONFIGURACION and pc.ID_SUCURSAL = pcd.ID_SUCURSAL) " &
                                      " where pcd.ID_ARTICULO = 9001 AND pp.FECHAPLANEACION=date(now())"))
    End Sub

    <Fact>
    Public Sub AltaColonias_GuardaLaColoniaYBuscaSuCP()
        Ejecutar("REPLACE INTO ciudad SET id_ciudad = 9001, ciudad = 'CIUDAD PRUEBA', status = 1")
        Ejecutar("INSERT IGNORE INTO sucursal SET id_sucursal = 1, nombre = 'MATRIZ', status = 1")
        Ejecutar("DELETE FROM colonia WHERE nombre = 'COLONIA PRUEBA'")
        Using f As New FormAltaColonias
            f.Show()
            f.txtColonia.Text = "COLONIA PRUEBA"
            f.txtCP.Text = "99001"
            f.cmbLocalidad.SelectedValue = 9001
            Atender(Of Form)(Sub() f.btnGuardar.PerformClick())
            ' The new colony's id is read back, and its branch is set, before BuscarCP loads it.
            f.lbIDColonia.Text = Valor("SELECT id_colonia FROM colonia WHERE nombre = 'COLONIA PRUEBA'")
            f.lbIDColoniaSuc.Text = "1"
            f.BuscarCP()
            Assert.Equal("99001", f.txtCP.Text)
            Assert.Equal(9001, f.cmbLocalidad.SelectedValue)
        End Using
    End Sub

    <Fact>
    Public Sub Videos_ListaSoloLosActivosYVerAbreElArchivo()
        ' A fresh name keeps runs from clashing; because the path starts with '/', joining it to
        ' StartupPath gives a file inside that folder.
        Dim ruta As String = "/video-" & Guid.NewGuid().ToString("N") & ".mp4"
        Dim archivo As String = Application.StartupPath & ruta
        Ejecutar("DELETE FROM videotutoriales WHERE nombre LIKE 'VIDEO PRUEBA%'")
        Ejecutar("INSERT INTO videotutoriales (nombre, ruta, status) VALUES ('VIDEO PRUEBA A', '" & ruta & "', 1), ('VIDEO PRUEBA B', '/b.mp4', 0)")
        ' An empty file is enough for Ver to have something to open.
        File.WriteAllText(archivo, "")
        Try
            Using f As New FormVideos
                f.Show()
                Dim filas = f.DataGridVideos.Rows.Cast(Of DataGridViewRow)().ToList()
                Dim nombres = filas.Select(Function(r) CStr(r.Cells("NOMBRE").Value)).ToList()
                Assert.Contains("VIDEO PRUEBA A", nombres)
                Assert.DoesNotContain("VIDEO PRUEBA B", nombres)
                f.DataGridVideos.CurrentCell = filas(nombres.IndexOf("VIDEO PRUEBA A")).Cells("NOMBRE")
                Atender(Of Form)(Sub() f.btnVer.PerformClick())
            End Using
        Finally
            ' The file is removed even when an assertion fails.
            File.Delete(archivo)
        End Try
        ' The video player's stand-in (stubs/programas/xdg-open) records the file it was given.
        Assert.Contains(File.ReadAllLines("/tmp/servicios/abiertos.txt"), Function(l) l.EndsWith(vbTab & archivo))
    End Sub

    <Fact>
    Public Sub Acercade_MuestraLaVersion()
        ' The About form must show whatever Version_System holds.
        Version_System = "1.1.5.5"
        Using f As New FormAcercade
            f.Show()
            Assert.Contains("1.1.5.5", f.lblVersion.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PollosDisponibles_GuardaLaRespuestaDeHoy()
        ' Branch 1's rows are removed, so the only row for today is the one this test saves,
        ' expected for article 61.
        Ejecutar("DELETE FROM articulopronosticos WHERE id_sucursal = 1")
        Using f As New FormPollosDisponibles
            f.Show()
            f.txtDisponible.Text = "7"
            f.btnAceptar.PerformClick()
        End Using
        Assert.Equal("7.0000", Valor("SELECT disponible FROM articulopronosticos WHERE id_sucursal = 1 AND id_articulo = 61 AND DATE(fechaalta) = CURDATE() AND status = 1"))
    End Sub
End Class
