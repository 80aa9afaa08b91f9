''' <summary>
''' Lets the user pick an event type and a motive for it, filling both combos from queries the
''' caller passes in and reloading motives whenever the type changes. Results go to the shared
''' Sucesos, SucesosID and IDSucesosMotivo values: Aceptar stores the selected IDs and sets Sucesos
''' True, while Cancelar clears them. llenadoCombos must run before a type change is committed,
''' because that handler reuses the motive query it saves.
''' </summary>
Public Class FormMotivoSucesos
    Public Titulo As String
    Dim cnx As New ClassConexion
    Dim Value As Boolean
    Public Modificacion As Boolean
    Public Cancelacion As Boolean
    Private ConsultaMotivo As String
    Public Sub llenadoCombos(QuerySuceso As String, QueryMotivo As String)
        cnx.LlenarCombo(QuerySuceso, ComboTipoSuceso, "descripcion", "ID")
        QueryMotivo = QueryMotivo & "Where id_tiposuceso = " & ComboTipoSuceso.SelectedValue
        cnx.LlenarCombo(QueryMotivo, ComboMotivo, "descripcion", "ID")
        ConsultaMotivo = QueryMotivo
    End Sub
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Sucesos = False
        SucesosID = 0
        IDSucesosMotivo = 0
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        SucesosID = ComboTipoSuceso.SelectedValue
        IDSucesosMotivo = ComboMotivo.SelectedValue
        Sucesos = True
        Me.Close()
    End Sub

    Private Sub ComboTipoSuceso_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles ComboTipoSuceso.SelectionChangeCommitted
        Dim x() As String
        Dim consulta As String

        ' Everything before the first uppercase W is kept as the base motive query, which drops
        ' the filter that llenadoCombos appended.
        x = ConsultaMotivo.Split(CChar("W"))

        consulta = x(0) & " where id_tiposuceso = " & ComboTipoSuceso.SelectedValue


        cnx.LlenarCombo(consulta, ComboMotivo, "descripcion", "ID")
    End Sub

    Private Sub FormMotivoSucesos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lblTitulo.Text = Titulo
    End Sub
End Class
