''' <summary>
''' Shows staff guide documents inside an embedded viewer, choosing the document from the node the
''' user double-clicks in a tree. Each recognised node label has its own branch. The branch sends a
''' fixed LIKE query on the videotutoriales table, restricted to Status = 1, through the form's
''' ClassConexion instance. It stores the returned relative path in the shared path field and loads
''' that file from the application's startup folder. It then hides the viewer toolbar and gives the
''' viewer an empty context menu. Labels that match no branch do nothing.
''' </summary>
Public Class FormGuiaUsuario
    ''' <summary>
    ''' One connection helper serves every lookup for the life of the form; it is created with the
    ''' form, not per double-click.
    ''' </summary>
    Dim cnx As New ClassConexion
    ''' <summary>
    ''' Holds the relative path from the latest lookup and is overwritten on each recognised
    ''' double-click; no other member reads it.
    ''' </summary>
    Dim path As String = ""
    ''' <summary>
    ''' Only one branch can run per double-click because the labels are tested in sequence with
    ''' ElseIf; adding a document means adding a label test here and a matching query.
    ''' </summary>
    Private Sub TreeView1_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        ' String.Equals is an exact ordinal comparison, so the node text must match character for
        ' character, including case, spaces and accented letters such as Á and É.
        If e.Node.Text.Equals("ACTIVIDADES DEL ÁREA DE CAJA") Then
            ' The LIKE pattern has % on both sides, so any active row whose Nombre contains this
            ' text matches. The pattern is written without the accent that the node label carries,
            ' so label and pattern must be kept in step by hand.
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%ACTIVIDADES DEL AREA DE CAJA%' AND Status = 1")
            ' No separator is inserted between the two parts, so the stored ruta must supply its
            ' own leading one; for example a startup folder ending in App and a ruta of
            ' \Guias\caja.pdf give App\Guias\caja.pdf.
            PDF1.LoadFile(Application.StartupPath + path)
            ' The toolbar is switched off again after every load, so each newly loaded document
            ' opens without it.
            PDF1.setShowToolbar(False)
            ' A fresh, empty ContextMenuStrip is assigned on every load, so right-clicking the
            ' viewer shows no menu items.
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("ANEXOS DE ÁREA DE CAJA") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%ANEXOS DE AREA DE CAJA%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("LIMPIEZA DE ÁREA DE CAJA") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%LIMPIEZA DE AREA DE CAJA%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("TÉCNICAS DE VENTA") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%TECNICAS DE VENTA%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("ACTIVIDADES DEL COORDINADOR") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%ACTIVIDADES DEL COORDINADOR%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("ANEXOS COORDINADOR") Then
            ' The label here has no DEL, but the query searches for ANEXOS DEL COORDINADOR, so
            ' renaming either side alone would break this lookup.
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%ANEXOS DEL COORDINADOR%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("ACTIVIDADES DEL ÁREA DE BARRA") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%ACTIVIDADES DEL AREA DE BARRA%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("LIMPIEZA DEL ÁREA DE BARRA") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%LIMPIEZA DEL AREA DE BARRA%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("PREPARACION DE PRODUCTOS DEL ÁREA DE BARRA") Then
            ' The bar and crusty branches use the plural PRODUCTOS, while the oven branch further
            ' down uses the singular PRODUCTO in both its label and its pattern.
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%PREPARACION DE PRODUCTOS DEL AREA DE BARRA%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("ANEXOS DEL ÁREA DE BARRA") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%ANEXOS DEL AREA DE BARRA%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("ACTIVIDADES DEL ÁREA DE CRUSTY") Then
            ' Because matching is by substring, a longer active name that contains this text would
            ' also satisfy the query.
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%ACTIVIDADES DEL AREA DE CRUSTY%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("LIMPIEZA DEL ÁREA DE CRUSTY") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%LIMPIEZA DEL AREA DE CRUSTY%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("PREPARACION DE PRODUCTOS DEL ÁREA DE CRUSTY") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%PREPARACION DE PRODUCTOS DEL AREA DE CRUSTY%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("ANEXOS ÁREA DE CRUSTY") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%ANEXOS AREA DE CRUSTY%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("ACTIVIDADES DEL ÁREA DE HORNO") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%ACTIVIDADES DEL AREA DE HORNO%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("LIMPIEZA DEL ÁREA DE HORNO") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%LIMPIEZA DEL AREA DE HORNO%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("PREPARACION DE PRODUCTO DEL ÁREA DE HORNO") Then
            ' The label and pattern both read PRODUCTO, singular, unlike the bar and crusty
            ' preparation entries.
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%PREPARACION DE PRODUCTO DEL AREA DE HORNO%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("ANEXOS ÁREA DE HORNO") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%ANEXOS AREA DE HORNO%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("ACTIVIDADES DE REPARTIDORES") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%ACTIVIDADES DE REPARTIDORES%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("ANEXOS ÁREA DE REPARTIDORES") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%ANEXOS AREA DE REPARTIDORES%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("ACTIVIDADES DEL ÁREA DE STEAMER") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%ACTIVIDADES DEL AREA DE STEAMER%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("LIMPIEZA DEL ÁREA DE STEAMER") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%LIMPIEZA DEL AREA DE STEAMER%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("ANEXOS ÁREA DE STEAMER") Then
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%ANEXOS AREA DE STEAMER%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        ElseIf e.Node.Text.Equals("MANUAL ROLLO NAVIDEÑO") Then
            ' Unlike the other branches, this pattern drops the first word of the label (MANUAL)
            ' and keeps the Ñ. Any active name containing ROLLO NAVIDEÑO will match.
            path = cnx.DevolverCAMPO(Me.Name, "Select ruta From videotutoriales Where Nombre Like '%ROLLO NAVIDEÑO%' AND Status = 1")
            PDF1.LoadFile(Application.StartupPath + path)
            PDF1.setShowToolbar(False)
            PDF1.ContextMenuStrip = New ContextMenuStrip
        Else
        End If
    End Sub
    ''' <summary>
    ''' Disposing the form here releases it and its controls, including the viewer, so a new
    ''' FormGuiaUsuario instance is needed to show the guide again.
    ''' </summary>
    Private Sub FormGuiaUsuario_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
        Me.Close()
    End Sub
End Class
