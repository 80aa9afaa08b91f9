''' <summary>
''' Records fryer oil acidity readings for the current branch. When the form is shown, it queries
''' the branch's active fryers and places one UserControlAcidez per fryer side by side in
''' gbFreidoras. Saving asks for confirmation first. It then walks the whole control tree and
''' inserts one history row for each non-empty TextBox, taking the fryer id from the TextBox name,
''' and reports each insert in a message box. The clear button resets input controls recursively,
''' using the shared contador field to choose which radio buttons to check.
''' </summary>
Public Class FormAcidezFreidora

    ''' <summary>
    ''' Reassigned on every pass of the loop in the Shown handler, so afterwards it refers only to
    ''' the last control created.
    ''' </summary>
    Public userControl As UserControl

    Private cnx As New ClassConexion
    Private funciones As New ClassFunciones

    Private Sub FormAcidezFreidora_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Dim posIzquierda As Integer = 5
        Dim posArriba As Integer = 15

        Dim gbPanel As New GroupBox


        Dim dt1 As DataTable
        dt1 = cnx.DataTable("SELECT id_freidora,tamano,numero FROM freidoras WHERE status = 1 AND id_sucursal = '" & IDSucursal & "'")

        For Each fila As Object In dt1.Rows

            ' Only the id and size columns are passed to the control; the numero column is read
            ' but not used here.
            userControl = New UserControlAcidez(fila(0), fila(1))
            ' Controls share a top of 15 and step right by 235 pixels, so three fryers sit at x =
            ' 5, 240 and 475.
            userControl.Location = New Point(posIzquierda, 15)
            ' For a numeric id of 3 the control is named "CONTROL 4".
            userControl.Name = "CONTROL " & (fila(0) + 1)
            gbFreidoras.Controls.Add(userControl)
            posIzquierda += 235
        Next

        llenarGrid()
    End Sub

    Private Sub llenarGrid()
        ' Labels each history row from its cambio and relleno flags; both zero means a plain
        ' acidity reading. Rows are ordered by fryer, then by date.
        Dim consulta As String = "SELECT CONCAT('#',f.id_freidora,' ',f.tamano) AS FREIDORA,h.acidez AS ACIDEZ,h.fechaalta AS 'FECHA REGISTRO' ,IF(h.cambio = 0 AND h.relleno =0,'REGISTRO ACIDEZ',IF(relleno = 0,'RELLENO','CAMBIO'))" &
                                 " AS 'TIPO REGISTRO'  FROM historial_acidez h" &
                                 " INNER JOIN freidoras f ON f.id_freidora = h.id_freidora AND f.id_sucursal = h.id_sucursal" &
                                 " WHERE h.id_sucursal = '" & IDSucursal & "' AND f.status = 1" &
                                 " ORDER BY f.id_freidora,h.fechaalta"

    End Sub

    Private Sub validarControles(c As Control)
        Dim partes() As String
        Dim consulta As String = ""
        Dim radioAcidez As New RadioButton, radioRelleno As New RadioButton
        Try

            ' Recurses into any control with children, so TextBoxes nested in group boxes and user
            ' controls are reached.
            For Each ctl In c.Controls
                If (TypeOf ctl Is TextBox) Then
                    ' Names are expected in the form prefix_id. A name without an underscore makes
                    ' partes(1) throw, which is logged and ends the loop at this level.
                    partes = Split(ctl.Name, "_")

                    If (ctl.Text <> "") Then
                        ' consulta is still empty here, so no extra columns are appended to the
                        ' insert.
                        guardarAcidez(consulta, partes(1), ctl.Text)
                    End If
                End If

                If (ctl.Controls.Count > 0) Then
                    validarControles(ctl)
                End If
            Next
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "validarControles")
        End Try
    End Sub

    Private Sub guardarAcidez(consulta As String, idFreidora As String, acidez As String)
        Dim result As Integer
        Try

            ' Only the acidity text has backslashes and single quotes doubled; the ids are
            ' concatenated as they are.
            result = cnx.manipuladorDatos("INSERT INTO historial_acidez SET id_sucursal = '" & IDSucursal & "' ,id_freidora = '" & idFreidora & "' ,acidez = '" & Replace(Replace(acidez, "\", "\\"), "'", "''") & "'" &
                          consulta & " ,fechaalta = NOW() ,id_usuario = '" & IDUsuario & "' ,id_usuariosucursal = '" & IDUsuarioSuc & "'", True)

            ' Any non-zero result from manipuladorDatos is reported as success, and zero is
            ' reported as an error.
            If Not (result = 0) Then
                mensaje(idFreidora, False)
            Else
                mensaje(idFreidora, True)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "guardarAcidez")
            mensaje(idFreidora, True)
        End Try
    End Sub

    Private Sub mensaje(idFreidora As String, Optional ByVal ErrorM As Boolean = False)

        Try
            If Not ErrorM Then
                ShowMessage.ShowMsg("LA INFORMACION DE LA FREIDORA #" & idFreidora & " HA SIDO CAPTURADO", ShowMsgImage.Info)
            Else
                ShowMessage.ShowMsg("HA OCURRIDO UN ERROR AL GUARDAR LA INFORMACION DE LA FREIDORA #" & idFreidora & _
                                    ", PORFAVOR INTENTELO DE NUEVO." & vbCrLf & _
                                    "SI EL PROBLEMA PERSISTE PORFAVOR CONTACTE AL AREA DE SISTEMAS.", ShowMsgImage.Info)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "mensaje")
        End Try

    End Sub

    ''' <summary>
    ''' Shared across every call to limpiar and never reset when a clear starts.
    ''' </summary>
    Dim contador As Integer = 1
    Private Sub limpiar(c As Control)
        Dim nombreRadio = String.Empty
        Dim ctls() As Control
        Dim radio As RadioButton
        For Each ctl In c.Controls
            If (TypeOf ctl Is ComboBox) Then

                ctl.SelectedValue = 0
            End If

            If (TypeOf ctl Is DataGridView) Then

                ctl.DataSource = Nothing
            End If

            If (TypeOf ctl Is DateTimePicker) Then

                ctl.Value = Date.Now
            End If

            If (TypeOf ctl Is CheckBox) Then
                ctl.Checked = False
            End If

            If (TypeOf ctl Is TextBox) Then
                ctl.Text = ""
            End If

            If (TypeOf ctl Is RadioButton) Then
                ' The n-th RadioButton met at a level checks the control named RBA_n. For example,
                ' the second radio checks RBA_2 and leaves contador at 3.
                nombreRadio = "RBA_" & contador
                ctls = c.Controls.Find(nombreRadio, True)
                If ctls.Length > 0 Then

                    radio = c.Controls(nombreRadio)
                    radio.Checked = True


                End If

                contador = contador + 1

            End If

            If (ctl.Controls.Count > 0) Then
                ' Reset before descending into a child and not restored afterwards, so later
                ' siblings at the parent level keep counting from the child's final value.
                contador = 1
                limpiar(ctl)
            End If
        Next
    End Sub

    Private Sub limpiarNumericUpDown(c As Control)
        For Each ctl In c.Controls
            If (TypeOf ctl Is TextBox And Not TypeOf ctl Is NumericUpDown) Then

                ctl.Text = ""

            End If

            If (ctl.Controls.Count > 0) Then
                limpiarNumericUpDown(ctl)
            End If
        Next
    End Sub

    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click


        ' Saving and the refresh run only when the user answers Yes.
        If ShowMessage.ShowMsg("CONFIRMACION DE GUARDADO.", "DESEA GUARDAR LO REALIZADO?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            validarControles(Me)
            llenarGrid()
        End If
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormAcidezFreidora_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub FormAcidezFreidora_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        ' Centred vertically, and shifted 200 pixels left of horizontal centre.
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2 - 200

    End Sub


    Private Sub btnReporte_Click(sender As Object, e As EventArgs)
        FormReporteAcidez.Show()
    End Sub

    Private Sub TSLimpiar_Click(sender As Object, e As EventArgs) Handles TSLimpiar.Click
        limpiar(Me)
        ' Runs after limpiar and clears TextBox text through the whole tree once more.
        limpiarNumericUpDown(Me)
    End Sub

    Private Sub TSReporte_Click(sender As Object, e As EventArgs) Handles TSReporte.Click
        FormReporteAcidez.Show()
    End Sub

    Private Sub TSFreidoras_Click(sender As Object, e As EventArgs) Handles TSFreidoras.Click
        FormFreidoras.ShowDialog()
    End Sub
End Class
