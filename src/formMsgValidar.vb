Public Class formMsgValidar

    ''' <summary>
    ''' Form result, read by the caller after the form closes: True only when Aceptar was clicked,
    ''' False after Cancelar or any other way of closing.
    ''' </summary>
    Private strTexto As String
    Public bValor As Boolean = False
    Private strTitulo As String = ""


    Sub New(ByVal strTexto As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.strTexto = strTexto
    End Sub

    Sub New(ByVal strTexto As String, Optional ByVal timer As Integer = 60000, Optional ByVal strTitulo As String = "FAVOR DE VERIFICAR LA INFORMACIÓN")

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.strTexto = strTexto

        ' Interval is in milliseconds, so the default 60000 means each Tick fires after one
        ' minute.
        Me.Tiempo.Interval = timer
        Me.strTitulo = strTitulo


    End Sub

    Sub New(ByVal strTexto As String, Optional ByVal strTitulo As String = "FAVOR DE VERIFICAR LA INFORMACIÓN", Optional ByVal bloquearCancelar As Boolean = False)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.strTexto = strTexto

        Me.strTitulo = strTitulo

        Me.btnAceptar.Enabled = True

        ' When bloquearCancelar is True, Cancelar stays disabled, so Aceptar is the only button
        ' that closes the form.
        If bloquearCancelar = False Then
            Me.btnCancelar.Enabled = True
        Else
            Me.btnCancelar.Enabled = False
        End If


    End Sub

    Private Sub formMsgValidar_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The title and the message are joined with a blank line between them.
        Me.lblTexto.Text = strTitulo + vbCrLf + vbCrLf + strTexto

    End Sub

    Private Sub calcularAnchoForm()

        ' The form widens only when the label is more than 50 wider than the form: width 300 and
        ' label 400 gives 300-350 < 0, so width becomes 700.
        If Me.Width - (Me.lblTexto.Width - 50) < 0 Then
            Me.Width = Me.Width + Me.lblTexto.Width
        End If

    End Sub

    Private Sub calcularAlturaForm()

        If Me.Height - (Me.lblTexto.Height - 50) < 0 Then
            Me.Height = Me.Height + Me.lblTexto.Height
        End If


    End Sub

    Private Sub bajarBotones()

        ' Cancelar is placed at Aceptar's new height, so both buttons stay on one row.
        Me.btnAceptar.Location = New Point(Me.btnAceptar.Location.X, Me.Height)
        Me.btnCancelar.Location = New Point(Me.btnCancelar.Location.X, Me.btnAceptar.Location.Y)

    End Sub

    Private Sub TIEMPO_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tiempo.Tick

        Me.btnAceptar.Enabled = True

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        bValor = True
        Me.Close()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        bValor = False
        Me.Close()

    End Sub

End Class
