''' <summary>
''' Per-fryer panel whose constructor builds a label, an oil text box, option buttons, an order
''' button and a quantity selector in code, each named with the fryer id as a suffix. The event
''' handlers rebuild those names from the stored id, or from the sender's name, and fetch the
''' controls through Me.Controls. The order button runs a fixed chain: it reads the fryer's settings
''' from the database, asks for confirmation, then gets supervisor approval from one of two
''' authorization forms. On approval it places the oil order, records it in the order history and
''' sends a notification text through ClassTelegram.
''' </summary>
Public Class UserControlAcidez
    ''' <summary>
    ''' Fryer id kept after construction so handlers can rebuild control names such as
    ''' "txtFreidora_" &amp; id.
    ''' </summary>
    Dim id As String
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim telegram As New ClassTelegram

    ''' <summary>
    ''' tamano is used only in the label caption.
    ''' </summary>
    Public Sub New(idFreidora As String, tamano As String)
        Try
            id = idFreidora
            'Cambio de id a numero de FREIDORA'LBLFRE
            Dim LBLFRE As New Label
            With LBLFRE
                ' For idFreidora "3" and tamano "GRANDE" the caption reads "#3 GRANDE".
                .Text = "#" & idFreidora & " " & tamano
                .ForeColor = Color.Red
                .Font = New System.Drawing.Font("Comic Sans MS", 7, FontStyle.Bold)
                .Width = 80
                .Height = 25
                .Location = New System.Drawing.Point(75, 20)
                .BorderStyle = BorderStyle.FixedSingle
                .Show()
            End With


            'Creación de un textBox Para el ingreso de la cantidad del Aceite
            Dim txtFreidora As New TextBox

            With txtFreidora
                .Width = 150
                .Height = 20
                .Location = New System.Drawing.Point(25, 54)
                ' The "_id" suffix is the only link between this text box and the handlers, which
                ' look it up by name.
                .Name = "txtFreidora_" & idFreidora
            End With

            Dim cbFreidora As New RadioButton

            With cbFreidora
                .Name = "RBA_" & idFreidora
                .Location = New System.Drawing.Point(120, 54)
                .Text = "Guardar Acidez"
                .Checked = True
            End With

            Dim rbOpcion2 As New RadioButton

            With rbOpcion2
                .Name = "RBAceite_" & idFreidora
                .Location = New System.Drawing.Point(120, 60)
                .Text = "Cambiar Aceite"
            End With

            Dim rbOpcion3 As New RadioButton

            With rbOpcion3
                .Name = "RBRelleno_" & idFreidora
                .Location = New System.Drawing.Point(120, 60)
                .Text = "Rellenar Aceite"
            End With

            'Botón para hacer un pedido manual

            Dim btnPedido As New Button
            With btnPedido
                ' The click handler splits this name on "_" and takes element 1 as the fryer id,
                ' so "btnPedido_3" yields "3"; an id that itself contains "_" would be cut at its
                ' first underscore.
                .Name = "btnPedido_" & idFreidora
                .Location = New System.Drawing.Point(10, 94)
                .Width = 118
                .Height = 40
                .Text = "Hacer un pedido"
            End With

            'Especificar la cantidad de aceite a pedir
            Dim NUDPedidos As New NumericUpDown
            With NUDPedidos
                .Name = "nud_" & idFreidora
                .Location = New System.Drawing.Point(140, 100)
                .Width = 60
                .Height = 50
                .Font = New System.Drawing.Font("Segoe UI", 12.5F)
                ' Raising Minimum to 1 also lifts the default Value to 1, so an order always asks
                ' for at least one unit.
                .Minimum = 1
            End With


            Me.Controls.Add(LBLFRE)
            Me.Controls.Add(txtFreidora)

            Me.Controls.Add(btnPedido)

            'Agregar el numericupdown al control
            Me.Controls.Add(NUDPedidos)
            'Inicializando la Interfaz

            InitializeComponent()


            ' Both option buttons share one handler, which re-evaluates the text box state on
            ' every check change.
            AddHandler rbOpcion2.CheckedChanged, AddressOf eventoSeleccionarRadioButton
            AddHandler rbOpcion3.CheckedChanged, AddressOf eventoSeleccionarRadioButton

            AddHandler btnPedido.Click, AddressOf hacerPedidoEventoClic

            'Modificando la cantidad de Aceite solicitado

            AddHandler txtFreidora.TextChanged, AddressOf eventoActivarGuardar


        Catch ex As Exception
            ' Any exception here is logged with the control name, and construction ends with only
            ' the controls added so far.
            cnx.Log(ex.Message, Me.Name, "Sub New - Constructor UserControlAcidez")
        End Try
    End Sub

    ''' <summary>
    ''' Goes through the controls as late-bound Object, showing each name and every text box's text,
    ''' and resets combo boxes, grids, date pickers and check boxes by type.
    ''' </summary>
    Private Sub limpiar(ByVal c As Control)

        For Each elemento As Object In Controls
            MsgBox(elemento.name)
            If TypeOf elemento Is TextBox Then
                MsgBox(elemento.text)
            End If
            If TypeOf elemento Is ComboBox Then
                elemento.SelectedValue = 0
            End If
            If TypeOf elemento Is DataGridView Then
                elemento.DataSource = Nothing
            End If
            If TypeOf elemento Is DateTimePicker Then
                elemento.Value = Date.Now
            End If
            If TypeOf elemento Is CheckBox Then
                elemento.Checked = False
            End If
            If elemento.Controls.Count() > 0 Then
                Me.limpiar(elemento)
            End If
        Next

    End Sub

    Private Sub eventoActivarGuardar(sender As Object, e As EventArgs)
        ' Empty text disables the TSGuardar button on the FormAcidezFreidora default instance; any
        ' other text, even spaces, enables it.
        If sender.Text = "" Then
            FormAcidezFreidora.TSGuardar.Enabled = False
        Else
            FormAcidezFreidora.TSGuardar.Enabled = True
        End If
    End Sub

    Private Sub eventoSeleccionarRadioButton(sender As Object, e As EventArgs)
        Try
            ' If a name is not found the lookup returns Nothing, and the resulting exception is
            ' caught and logged.
            Dim rbOpcion2 As RadioButton = Me.Controls("RBAceite_" & id)
            Dim rbOpcion3 As RadioButton = Me.Controls("RBAceite_" & id)
            Dim textBoxAceite As TextBox = Me.Controls("txtFreidora_" & id)
            textBoxAceite.Enabled = Not rbOpcion2.Checked
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "rbOpcion2_CheckedChanged")
        End Try
    End Sub

    Private Sub hacerPedidoEventoClic(sender As Object, e As EventArgs)
        Dim mensaje As String = ""

        Dim huella As New ClassHuella
        Dim NumeroLatas As String
        Dim fecha As String
        Dim dia As String
        Dim validaHuella As Boolean

        Dim ClassPedidoAutomaticoAceite As New ClassPedidoAutomaticoAceite

        Dim nombre() As String = Split(sender.name, "_")
        ' Every query here is limited to the current branch (IDSucursal) and, for the settings, to
        ' active fryers (status = 1).
        NumeroLatas = cnx.DevolverCAMPO("", "SELECT numero_latas_pedir FROM freidoras WHERE id_freidora = '" & nombre(1) & "' AND status = 1 AND id_sucursal = '" & IDSucursal & "'")

        validaHuella = False
        ' True only when a LECTOR_HUELLA configuration row with valor = 1 exists; this picks which
        ' authorization form is shown.
        validaHuella = cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;")

        dia = cnx.DevolverCAMPO("", "SELECT diasparapedido FROM freidoras WHERE id_freidora = '" & nombre(1) & "' AND id_sucursal = '" & IDSucursal & "' AND status = 1;")
        ' ADDDATE adds dia days to today's date, so dia "2" gives the date two days from now.
        fecha = cnx.DevolverCAMPO("", "SELECT ADDDATE(DATE(NOW()),'" & dia & "') FROM freidoras WHERE id_freidora = '" & nombre(1) & "' AND id_sucursal = '" & IDSucursal & "'")
        Dim NUDPedido As NumericUpDown = Me.Controls("nud_" & nombre(1))
        ' Answering No leaves before any authorization or order takes place.
        If ShowMessage.ShowMsg("ATENCION", "ESTA A PUNTO DE HACER UN PEDIDO EXTRA DE " & NUDPedido.Value & " ACEITE OLEINA DE PALMA ¿ESTA SEGURO DE HACER EL PEDIDO?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            If validaHuella = True Then
                ' opcion must be set before ShowDialog, and permiso is read only after the modal
                ' dialog closes.
                FormAutorizacionesSimples.opcion = "SUPERVISOR"
                FormAutorizacionesSimples.ShowDialog()
                If FormAutorizacionesSimples.permiso = True Then
                    ' A result greater than zero counts as success; otherwise nothing is recorded
                    ' and no message appears.
                    Dim result As Integer = ClassPedidoAutomaticoAceite.pedirAceite(Convert.ToInt32(NUDPedido.Value))
                    If result > 0 Then
                        Dim PedidosPendientesClass As New ClassPedidoAutomaticoAceite
                        ' Saves the fryer id, the constant 1 and the ordered quantity to the order
                        ' history.
                        PedidosPendientesClass.guardarHistorialPedidos(nombre(1), 1, NUDPedido.Value)
                        ShowMessage.ShowMsg("EL PEDIDO HA SIDO HECHO SATISFATORIAMENTE", ShowMsgImage.Info)
                        ' With a quantity of 2 the text is the heading, a CR LF line break, then
                        ' "CANTIDAD: 2".
                        mensaje = "SE HA REALIZADO EL PEDIDO MANUAL DE ACEITE" & Chr(13) & Chr(10) & "CANTIDAD: " & NUDPedido.Value
                        telegram.configuraMensaje(telegram.prOperativo, "", mensaje)


                    End If
                End If
            Else
                ' Same approval and order chain as above, using FormAutorizaciones instead of the
                ' simple form.
                FormAutorizaciones.opcion = "SUPERVISOR"
                FormAutorizaciones.ShowDialog()
                If FormAutorizaciones.permiso = True Then
                    Dim result As Integer = ClassPedidoAutomaticoAceite.pedirAceite(Convert.ToInt32(NUDPedido.Value))
                    If result > 0 Then
                        Dim PedidosPendientesClass As New ClassPedidoAutomaticoAceite
                        PedidosPendientesClass.guardarHistorialPedidos(nombre(1), 1, NUDPedido.Value)
                        ShowMessage.ShowMsg("EL PEDIDO HA SIDO HECHO SATISFATORIAMENTE", ShowMsgImage.Info)
                        mensaje = "SE HA REALIZADO EL PEDIDO MANUAL DE ACEITE" & Chr(13) & Chr(10) & "CANTIDAD: " & NUDPedido.Value
                        telegram.configuraMensaje(telegram.prOperativo, "", mensaje)
                    End If
                End If
            End If
        End If
    End Sub
End Class
