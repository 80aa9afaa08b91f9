Imports System.IO
Imports System.Text.RegularExpressions

Public Class ClassFunciones
    Public Sub invocarSplashEspera()
        FormPrincipal.finProceso = False
        SplashScreen1.Show()
        ' DoEvents lets the splash paint before the caller goes on with work on the UI thread.
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Public Sub quitarSplashEspera()
        FormPrincipal.finProceso = True
        FormPrincipal.bgwEspera.Dispose()
        SplashScreen1.Dispose()
        SplashScreen1.Close()
    End Sub

    'limpiar cajas de texto de formularios
    Public Sub Limpiar_Cajas(ByVal f As Form)
        ' Only direct children are cleared. Boxes inside GroupBoxes or Panels keep their text.
        For Each c As Control In f.Controls
            If TypeOf c Is TextBox Then c.Text = ""
        Next
    End Sub
    'Verifica que todos los textbox esten llenos
    Public Sub VerificarTextbox(ByVal f As Form)
        For Each c As Control In f.Controls
            If TypeOf c Is TextBox Then
                ' Only direct children of the form are checked, and txtBuscar is exempt. The first
                ' empty box shows one message and ends the check.
                If c.Text = "" And c.Name <> "txtBuscar" Then
                    ShowMessage.ShowMsg("FAVOR DE ESCRIBIR TODOS LOS DATOS...", ShowMsgImage.Alert)

                    Exit Sub
                End If
            End If
        Next
    End Sub
    '////////////////////////////////////////////////////////////////////
    Sub nom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only the listed punctuation is blocked. Letters, digits, space and backspace pass.
        Dim letras() As Char = {">"c, "<"c, "."c, ","c, ";"c, ":"c, "^"c, "["c, _
                                "`"c, "+"c, "*"c, "]"c, "ç"c, "}"c, "{"c, "´"c, _
                                "¨"c, "º"c, "\"c, "!"c, _
                                "|"c, "="c, "?"c, "'"c, "?"c, "¡"c, ")"c, "%"c, _
                                "&"c, "$"c, "#"c, "/"c, "-"c, "_"c, "@"c, "("c, _
                                 "¿"c, """"c}
        Dim caracter As Char = e.KeyChar
        If letras.Contains(caracter) Then
            e.Handled = True
        End If
    End Sub
    'verifica que los textBox de un GroupBox esten llenos
    Public Function ValidarEntradas(ByVal GroupBox As GroupBox) As Integer
        ValidarEntradas = 0
        Dim X As String = ""
        For Each control As Windows.Forms.Control In GroupBox.Controls
            ' Every empty box gets its own message, named by its Tag. txtID is exempt. Returns 1
            ' if any box is empty, otherwise 0.
            If TypeOf control Is TextBox And control.Text = "" And control.Name <> "txtID" Then
                X = "ESTE CAMPO ES REQUERIDO: '" & control.Tag & "'"
                ShowMessage.ShowMsg(X, ShowMsgImage.Alert)
                ValidarEntradas = 1
            End If
        Next
    End Function

    'verificar correo electronico valido
    Public Function VerificarCorreo(ByVal Correo As String) As Boolean
        Dim expReg As New System.Text.RegularExpressions.Regex("[0-9a-zA-Z]([-.\w]*[0-9a-zA-Z_+]\.)*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9}$", RegexOptions.IgnoreCase)
        Dim Resultado As System.Text.RegularExpressions.Match = expReg.Match(Correo)

        ' Returns True when the address does not match, after showing a message. A valid address
        ' returns False. Only the end of the text is anchored, so the match may start anywhere.
        If Resultado.Captures.Count = 0 Then
            ShowMessage.ShowMsg("EL CORREO ELECTRONICO NO ES CORRECTO.", ShowMsgImage.Alert)
            Return (True)
        Else
            Return (False)
        End If
    End Function

    'Presionar tecla tab
    'Usar en todos los textBox con metodo keypress
    Public Sub TAB(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter is swallowed and replaced by a Tab key press, so focus moves to the next control
        ' in tab order.
        If (e.KeyChar = ChrW(Keys.Enter)) Then
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub
    'Evento para leer solo numeros
    Public Sub SoloNumeros(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' InStr returns 0 when the key is not one of the allowed characters: digits, the dot and
        ' backspace (Chr(8)). The key is then replaced so the box ignores it.
        If InStr(1, "0123456789." & Chr(8), e.KeyChar) = 0 Then
            e.KeyChar = ""
        End If
    End Sub
    'evento para leer solo numero y dos puntos
    Public Sub SoloNumerosyDosPuntos(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Allows digits, ':' and backspace only. Pair with SoloDosPunto to limit the colon to one.
        If InStr(1, "0123456789:" & Chr(8), e.KeyChar) = 0 Then
            e.KeyChar = ""
        End If
    End Sub
    'Evento para leer Solo letras
    Public Sub SoloLetras(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only digits are blocked. Letters, punctuation and control keys all pass.
        If (Char.IsDigit(e.KeyChar) = True) Then
            e.Handled = True
        ElseIf (Char.IsControl(e.KeyChar) = True) Then
            e.Handled = False
        Else
            e.Handled = False
        End If
    End Sub
    'Evento para introduccir solo un punto
    Public Sub SoloUnPunto(ByVal Texto As String, ByVal e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal Punto As Boolean = True)
        If Punto = True Then
            ' With Punto True, a second dot is blocked. With Punto False, every dot is blocked.
            If Texto.Contains(".") And e.KeyChar = Convert.ToChar(46) Then
                e.KeyChar = ""
            ElseIf Trim(Texto).Length = 0 And e.KeyChar = Convert.ToChar(46) Then
                ' A dot typed into an empty box is sent as "0." so the value never starts with a
                ' bare dot. The original key is suppressed.
                SendKeys.Send("{0}")
                SendKeys.Send("{.}")
                e.Handled = True
            End If
        Else
            If e.KeyChar.ToString = "." Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    'Evento para No Introducir punto en textbox
    Public Sub SinPunto(ByVal Texto As String, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar.ToString = "." Then
            e.KeyChar = ""
        End If
    End Sub
    'Evento para introduccir solo un Dos punto
    Public Sub SoloDosPunto(ByVal Texto As String, ByVal e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal Punto As Boolean = True)
        If Punto = True Then
            If Texto.Contains(":") And e.KeyChar = Convert.ToChar(58) Then
                e.KeyChar = ""
            End If
        Else
            If e.KeyChar.ToString = ":" Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    Public Function GridAExcel(ByVal ElGrid As DataGridView, _
                    ByVal Progrees As ProgressBar, ByVal path As String, ByVal LabelPorcentaje As Label) As Boolean
        Dim X As Microsoft.Office.Interop.Excel.Application = _
            New Microsoft.Office.Interop.Excel.Application
        Dim hoja_trabajo As Microsoft.Office.Interop.Excel.Worksheet

        Try
            Dim libros_trabajo As Microsoft.Office.Interop.Excel.Workbook = X.Workbooks.Add
            hoja_trabajo = _
                libros_trabajo.Worksheets.Add()
            LabelPorcentaje.Visible = True
            'Recorremos todas las filas, y todas las columnas de la grilla
            Dim nNumColumnas As Integer
            Dim nNumFilas As Integer
            Dim nValorProgresBar As Double
            Dim nPorcentaje As Double
            nNumColumnas = ElGrid.ColumnCount
            nNumFilas = ElGrid.RowCount
            nValorProgresBar = 0
            ' This is the share of the progress label each row adds. For example, 4 rows give 25
            ' per row, and the label reads 25, 50, 75 and 100 %.
            nPorcentaje = 100 / ElGrid.RowCount
            Progrees.Maximum = ElGrid.RowCount

            Progrees.Value = 0

            Dim i As Integer
            Dim j As Integer

            ' Excel cells are 1-based. Row 1 holds the column names, so grid row i is written to
            ' sheet row i + 2.
            For i = 1 To nNumColumnas
                hoja_trabajo.Cells.Item(1, i) = _
                    ElGrid.Columns(i - 1).Name.ToString
            Next
            For i = 0 To nNumFilas - 1
                For j = 0 To nNumColumnas - 1
                    hoja_trabajo.Cells.Item(i + 2, j + 1) = _
                            ElGrid.Rows(i).Cells(j).Value
                Next
                Progrees.Value += 1
                nValorProgresBar = nValorProgresBar + nPorcentaje
                LabelPorcentaje.Text = nValorProgresBar & " %"
            Next
            hoja_trabajo.Rows.Item(1).Font.Bold = 1
            hoja_trabajo.Rows.Item(1).HorizontalAlignment = 3

            hoja_trabajo.Columns.AutoFit()

            libros_trabajo.SaveAs(path)

            Dim msgRes As Integer = ShowMessage.ShowMsg("LA EXPORTACIÓN A EXCEL SE HA CONCRETADO CORRECTAMENTE", "¿DESEA VISUALIZAR EL ARCHIVO GENERADO?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1)

            ' On Yes, Excel is left running and visible with the saved workbook. On No, the Excel
            ' instance is closed.
            If msgRes = System.Windows.Forms.DialogResult.Yes Then
                X.Application.Visible = True
            Else
                hoja_trabajo = Nothing
                libros_trabajo = Nothing
                X.Quit()
                X = Nothing
            End If
            Progrees.Visible = False
            LabelPorcentaje.Visible = False
        Catch ex As Exception
            If X IsNot Nothing Then X.Quit()

            ' The message carries the method name so the error can be traced to this export.
            ShowMessage.ShowMsg("ERROR AL EXPORTAR A EXCEL...GRIDAEXCEL()", ShowMsgImage.Critical)
            Return False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Takes every control out of Contenedor and disposes it, so that removed buttons and
    ''' controls do not keep their window handles and images.
    ''' </summary>
    Public Sub LiberarControles(ByVal Contenedor As Control)
        Dim anteriores(Contenedor.Controls.Count - 1) As Control
        Contenedor.Controls.CopyTo(anteriores, 0)
        Contenedor.Controls.Clear()
        For Each anterior As Control In anteriores
            anterior.Dispose()
        Next
    End Sub
    'Recorrer controles del formulario y bloquear los textbox
    Public Sub RecorrerControles(ByVal Contenedor As Object, ByVal ValidarText As Boolean)
        If TypeOf Contenedor Is Form Then
            For Each pntla As Object In CType(Contenedor, Form).Controls
                ' validar is set on the first empty required box and is never cleared in this
                ' method. While it stays True, the Form branch returns at once, so the caller must
                ' reset it before checking again.
                If validar = True Then Exit For
                If TypeOf pntla Is TextBox Then
                    ' ValidarText True checks for empty required boxes and focuses the first one
                    ' found. False clears every non-optional box instead.
                    If ValidarText = True Then
                        ' A TextBox whose AccessibleName is "1" is optional. It is skipped both
                        ' when checking for empty boxes and when clearing.
                        If pntla.Text = "" And pntla.AccessibleName <> "1" Then
                            ShowMessage.ShowMsg("ESTE CAMPO ES REQUERIDO: '" & pntla.Tag & "'", ShowMsgImage.Alert)
                            CType(pntla, TextBox).Focus()
                            validar = True
                            Exit Sub
                        End If
                    Else
                        If pntla.AccessibleName <> "1" Then
                            CType(pntla, TextBox).Text = ""
                        End If
                    End If

                ElseIf TypeOf pntla Is GroupBox Then
                    ' Nested GroupBox, Panel and TabControl containers are walked recursively.
                    ' Other container types are not entered.
                    Call RecorrerControles(pntla, ValidarText)
                ElseIf TypeOf pntla Is Panel Then
                    Call RecorrerControles(pntla, ValidarText)
                ElseIf TypeOf pntla Is TabControl Then
                    Call RecorrerControles(pntla, ValidarText)
                End If
            Next
        ElseIf TypeOf Contenedor Is GroupBox Then
            For Each etiq As Object In CType(Contenedor, GroupBox).Controls
                If TypeOf etiq Is TextBox Then
                    If ValidarText = True Then
                        If etiq.Text = "" And etiq.AccessibleName <> "1" Then
                            ShowMessage.ShowMsg("ESTE CAMPO ES REQUERIDO: '" & etiq.Tag & "'", ShowMsgImage.Alert)
                            CType(etiq, TextBox).Focus()
                            validar = True
                            Exit Sub
                        End If
                    Else
                        If etiq.AccessibleName <> "1" Then
                            CType(etiq, TextBox).Text = ""

                        End If
                    End If
                ElseIf TypeOf etiq Is GroupBox Then
                    Call RecorrerControles(etiq, ValidarText)
                ElseIf TypeOf etiq Is Panel Then
                    Call RecorrerControles(etiq, ValidarText)
                ElseIf TypeOf etiq Is TabControl Then
                    Call RecorrerControles(etiq, ValidarText)
                End If
            Next
        ElseIf TypeOf Contenedor Is Panel Then
            For Each pntla As Object In CType(Contenedor, Panel).Controls
                If TypeOf pntla Is TextBox Then
                    If ValidarText = True Then
                        If pntla.Text = "" And pntla.AccessibleName <> "1" Then
                            ShowMessage.ShowMsg("ESTE CAMPO ES REQUERIDO: '" & pntla.Tag & "'", ShowMsgImage.Alert)
                            CType(pntla, TextBox).Focus()
                            validar = True
                            Exit Sub
                        End If
                    Else
                        If pntla.AccessibleName <> "1" Then
                            CType(pntla, TextBox).Text = ""
                        End If
                    End If
                ElseIf TypeOf pntla Is GroupBox Then
                    Call RecorrerControles(pntla, ValidarText)
                ElseIf TypeOf pntla Is Panel Then
                    Call RecorrerControles(pntla, ValidarText)
                ElseIf TypeOf pntla Is TabControl Then
                    Call RecorrerControles(pntla, ValidarText)
                End If
            Next
        ElseIf TypeOf Contenedor Is TabControl Then
            ' A TabControl holds no TextBoxes directly, so each TabPage is walked as its own
            ' container.
            For Each pntla As Object In CType(Contenedor, TabControl).TabPages
                If TypeOf pntla Is TabPage Then Call RecorrerControles(pntla, ValidarText)
            Next
        ElseIf TypeOf Contenedor Is TabPage Then
            For Each pntla As Object In CType(Contenedor, TabPage).Controls
                If TypeOf pntla Is TextBox Then
                    If ValidarText = True Then
                        If pntla.Text = "" And pntla.AccessibleName <> "1" Then
                            ShowMessage.ShowMsg("ESTE CAMPO ES REQUERIDO: '" & pntla.Tag & "'", ShowMsgImage.Alert)
                            CType(pntla, TextBox).Focus()
                            validar = True
                            Exit Sub
                        End If
                    Else
                        If pntla.AccessibleName <> "1" Then
                            CType(pntla, TextBox).Text = ""
                        End If
                    End If
                ElseIf TypeOf pntla Is GroupBox Then
                    Call RecorrerControles(pntla, ValidarText)
                ElseIf TypeOf pntla Is Panel Then
                    Call RecorrerControles(pntla, ValidarText)
                ElseIf TypeOf pntla Is TabControl Then
                    Call RecorrerControles(pntla, ValidarText)
                End If
            Next
        End If


    End Sub


    'Cambiar color de fondo a grid
    Public Sub CambiarColorGrid(ByVal GRID As DataGridView)
        With GRID
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGreen
            .DefaultCellStyle.BackColor = Color.LightBlue
        End With
    End Sub
    'validar seleccion en checklistbox
    Public Function validarchecklistbox(ByVal Control As CheckedListBox, ByVal Mensaje As String) As Integer
        Dim Output As Integer = 0
        Try
            ' Any checked item sets the result to 1. With none checked, Mensaje is shown and 0 is
            ' returned.
            For Each Item In Control.CheckedIndices

                Output = 1
            Next
            If Output = 0 Then ShowMessage.ShowMsg(Mensaje)
            Return Output

        Catch ex As Exception

            ShowMessage.ShowMsg("ERROR EN ELEGIR ITEMS DE LISTA", ShowMsgImage.Alert)
            Return 0

        End Try

    End Function
    Public Sub limpiarchecklistbox(ByVal Control As CheckedListBox)
        ' Each item is selected while it is unchecked, so the last item ends up selected.
        For i = 1 To Control.Items.Count
            Control.SelectedIndex = i - 1
            Control.SetItemChecked(i - 1, False)
        Next
    End Sub


    Public Function GridRojo(ByVal GRID As DataGridView, ByVal Columna As String) As Boolean
        Try
            Dim Flag As Boolean
            Dim I As Integer
            For I = 0 To GRID.RowCount
                For Each Fila As DataGridViewRow In GRID.Rows
                    ' Empty and DBNull cells are skipped. Rows whose value is "0" turn red and
                    ' keep any colour already set. True means at least one row was marked.
                    If Fila.Cells(Columna).Value IsNot DBNull.Value And Fila.Cells(Columna).Value IsNot Nothing Then
                        If Fila.Cells(Columna).Value = "0" Then
                            Fila.DefaultCellStyle.BackColor = Color.Red
                            Flag = True
                        End If
                    End If
                Next
            Next

            Return Flag

        Catch ex As Exception
            Return False
        End Try
    End Function

    'recursivo para habilitar o deshabilitar menú
    Public Sub cambiarPermisos(ByVal Menu As MenuStrip, ByVal Forma As String, ByVal Activa As Boolean, ByVal Entrar As Integer)
        For Each itm As ToolStripMenuItem In Menu.Items
            ' Menu item names must be "T" followed by the form name. Entrar = 1 enables the item
            ' and any other value disables it. Every matching item at any depth is changed.
            If CType(itm, ToolStripMenuItem).Name = "T" & Forma Then
                If Entrar = 1 Then
                    CType(itm, ToolStripMenuItem).Enabled = True
                Else
                    CType(itm, ToolStripMenuItem).Enabled = False
                End If
            End If

            If CType(itm, ToolStripMenuItem).DropDownItems.Count > 0 Then
                CambiarOpcionesMenu(CType(itm, ToolStripMenuItem).DropDownItems, "T" & Forma, Activa, Entrar)

            End If
        Next

    End Sub
    'llamada recursiva
    Private Sub CambiarOpcionesMenu(ByVal colOpcionesMenu As System.Windows.Forms.ToolStripItemCollection, ByVal nombre As String, ByVal Activa As Boolean, ByVal Entrar As Integer)
        For Each Opcion As ToolStripItem In colOpcionesMenu

            ' Items that are not menu items, such as separators, are skipped along with their
            ' children.
            If Opcion.GetType Is GetType(ToolStripMenuItem) Then
                If CType(Opcion, ToolStripMenuItem).Name = nombre Then
                    If Entrar = 1 Then
                        CType(Opcion, ToolStripMenuItem).Enabled = True
                    Else
                        CType(Opcion, ToolStripMenuItem).Enabled = False
                    End If
                End If

                If CType(Opcion, ToolStripMenuItem).DropDownItems.Count > 0 Then CambiarOpcionesMenu(CType(Opcion, ToolStripMenuItem).DropDownItems, nombre, Activa, Entrar)
            End If

        Next
    End Sub

    Public Function BuscarTextoGrid(ByVal TextoABuscar As String, ByVal Columna As String, ByRef grid As DataGridView) As Boolean
        Dim Encontrado As Boolean = False

        If TextoABuscar = String.Empty Then
            Return False
        End If

        If grid.RowCount = 0 Then
            Return False
        End If

        'Ponemos en null la celda activa para que Windows no me resalte mi búsqueda
        grid.ClearSelection()
        If Columna = String.Empty Then
            'Buscamos en todas las filas como primera iteración, y en cada una de las celdas de las filas como segunda iteración
            For Each dr As DataGridViewRow In grid.Rows
                ' Cells are compared by exact, case-sensitive text, and hidden rows are never
                ' matched. The first match is selected and made current at column 0.
                For Each c As DataGridViewCell In dr.Cells

                    'Si la celda convertida en cadena es igual al dato buscado, seleccionamos la celda
                    If Convert.ToString(c.Value) = TextoABuscar And dr.Visible = True Then

                        'Comprobamos que el tipo de selección de las filas del DataGridView es toda la fila(para que se seleccione la fila completa)
                        dr.Selected = True
                        'Con esta propiedad hacemos que aparezca en primer lugar la primera fila que contiene el texto buscado
                        grid.CurrentCell = grid(0, dr.Index)

                        'Como ya lo hemos encontrado, retornamos true y salimos del método
                        Return True
                    End If
                Next
            Next
        Else
            For Each dr As DataGridViewRow In grid.Rows
                ' In the named-column search, reaching the new-row placeholder ends the search
                ' with False. Unlike the all-cells search, the match is selected but not made
                ' current.
                If dr.IsNewRow Then Return False
                If Convert.ToString(dr.Cells(Columna).Value) = TextoABuscar And dr.Visible = True Then
                    dr.Selected = True
                    Return True
                End If
            Next
        End If
        'Si hemos llegado hasta aquí es que no lo ha encontrado, y devolvemos false
        Return Encontrado
    End Function

    'Buscar Comida en el Grid Segun al cantidad y buscar alimentos de comida 
    Public Function BuscarTextoGridVenta(ByVal TextoABuscar As String, ByVal Columna As String, ByVal Columna2 As String, ByVal id As Integer, ByRef grid As DataGridView, Optional ByVal promo As Boolean = False) As Boolean
        Dim Encontrado As Boolean = False

        If TextoABuscar = String.Empty Then
            Return False
        End If

        If grid.RowCount = 0 Then
            Return False
        End If

        'Ponemos en null la celda activa para que Windows no me resalte mi búsqueda
        grid.ClearSelection()
        'Buscamos en todas las filas como primera iteración, y en cada una de las celdas de las filas como segunda iteración
        For Each dr As DataGridViewRow In grid.Rows
            ' Only rows with a non-empty CANTIDAD and a promo value equal to the flag (1 for True,
            ' 0 for False) are compared.
            If dr.IsNewRow Then Return False
            'valida si es comida y es diferente de diferente promocion
            If dr.Cells("CANTIDAD").Value.ToString() <> "" And dr.Cells("promo").Value = Convert.ToInt32(promo) Then
                'Si la celda convertida en cadena es igual al dato buscado, seleccionamos la celda
                If dr.Cells(Columna).Value.ToString() = TextoABuscar Then

                    'Comprobamos que el tipo de selección de las filas del DataGridView es toda la fila(para que se seleccione la fila completa)
                    dr.Selected = True
                    'Con esta propiedad hacemos que aparezca en primer lugar la primera fila que contiene el texto buscado
                    grid.CurrentCell = grid(0, dr.Index)
                    'Como ya lo hemos encontrado, retornamos true y salimos del método
                    Return True
                End If
            End If
        Next
        'Si hemos llegado hasta aquí es que no lo ha encontrado, y devolvemos false
        Return Encontrado
    End Function
    'Buscar Promocion compuesta

    Public Function BuscarPromocion(ByVal TextoABuscar As String, ByVal Columna As String, ByVal Columna2 As String, ByVal id As String, ByRef grid As DataGridView, Optional ByVal promo As Boolean = False) As Boolean
        Dim Encontrado As Boolean = False

        If TextoABuscar = String.Empty Then
            Return False
        End If

        If grid.RowCount = 0 Then
            Return False
        End If

        'Ponemos en null la celda activa para que Windows no me resalte mi búsqueda
        grid.ClearSelection()
        'Buscamos en todas las filas como primera iteración, y en cada una de las celdas de las filas como segunda iteración
        For Each dr As DataGridViewRow In grid.Rows
            ' Rows with an empty "especial" are plain items. Otherwise only a "padre" row with
            ' CANTIDAD or a "hijo" row with CANTIDAD_EXTRA can match. Every match needs both
            ' Columna = text and Columna2 = id.
            If dr.IsNewRow Then Return False
            'valida si no es especial
            If dr.Cells("especial").Value.ToString() = "" Then
                'valida si es comida y es diferente de diferente promocion
                If dr.Cells("CANTIDAD").Value.ToString() <> "" And dr.Cells("promo").Value = Convert.ToInt32(promo) Then
                    'Si la celda convertida en cadena es igual al dato buscado, seleccionamos la celda
                    If dr.Cells(Columna).Value.ToString() = TextoABuscar And dr.Cells(Columna2).Value.ToString() = id Then

                        'Comprobamos que el tipo de selección de las filas del DataGridView es toda la fila(para que se seleccione la fila completa)
                        dr.Selected = True
                        'Con esta propiedad hacemos que aparezca en primer lugar la primera fila que contiene el texto buscado
                        grid.CurrentCell = grid(0, dr.Index)
                        'Como ya lo hemos encontrado, retornamos true y salimos del método
                        Return True
                    End If
                End If
            Else
                'validar si es compuesto y es diferente de diferente promocion    y si tiene padre
                If dr.Cells("compuesto").Value.ToString() = "padre" And dr.Cells("CANTIDAD").Value.ToString() <> "" And dr.Cells("promo").Value = Convert.ToInt32(promo) Then
                    'Si la celda convertida en cadena es igual al dato buscado, seleccionamos la celda
                    If dr.Cells(Columna).Value.ToString() = TextoABuscar And dr.Cells(Columna2).Value.ToString() = id Then
                        dr.Selected = True
                        'Con esta propiedad hacemos que aparezca en primer lugar la primera fila que contiene el texto buscado
                        grid.CurrentCell = grid(0, dr.Index)
                        'Como ya lo hemos encontrado, retornamos true y salimos del método
                        Return True
                    End If
                Else
                    'Validar si tiene cantidad
                    If dr.Cells("compuesto").Value.ToString = "hijo" And dr.Cells("CANTIDAD_EXTRA").Value.ToString <> "" And dr.Cells("promo").Value = Convert.ToInt32(promo) Then
                        If dr.Cells(Columna).Value.ToString() = TextoABuscar And dr.Cells(Columna2).Value.ToString() = id Then
                            dr.Selected = True
                            'Con esta propiedad hacemos que aparezca en primer lugar la primera fila que contiene el texto buscado
                            grid.CurrentCell = grid(0, dr.Index)
                            'Como ya lo hemos encontrado, retornamos true y salimos del método
                            Return True
                        End If
                    End If
                End If

            End If

        Next
        'Si hemos llegado hasta aquí es que no lo ha encontrado, y devolvemos false
        Return Encontrado
    End Function

    Public Function BuscarGridVentaCambio(ByVal TextoABuscar As String, ByVal Columna As String, ByVal Columna2 As String, ByVal id As Integer, ByVal id_promocion As String, ByRef grid As DataGridView, Optional ByVal promo As Boolean = False, Optional especial As Boolean = False) As Boolean
        Dim Encontrado As Boolean = False

        If TextoABuscar = String.Empty Then
            Return False
        End If

        If grid.RowCount = 0 Then
            Return False
        End If

        'Ponemos en null la celda activa para que Windows no me resalte mi búsqueda
        grid.ClearSelection()

        'Buscamos en todas las filas como primera iteración, y en cada una de las celdas de las filas como segunda iteración
        For Each dr As DataGridViewRow In grid.Rows

            ' All four keys must match: text, id, promo flag as 0/1, and id_promocion as text.
            If dr.IsNewRow Then Exit For
            If dr.Cells(Columna).Value.ToString() = TextoABuscar And dr.Cells(Columna2).Value.ToString() = id.ToString() And dr.Cells("promo").Value = Convert.ToInt32(promo) And dr.Cells("id_promocion").Value.ToString() = id_promocion Then
                ' A hidden match is shown again so it can be selected and made current.
                If Not dr.Visible Then dr.Visible = True
                'Comprobamos que el tipo de selección de las filas del DataGridView es toda la fila(para que se seleccione la fila completa)
                dr.Selected = True
                'Con esta propiedad hacemos que aparezca en primer lugar la primera fila que contiene el texto buscado
                grid.CurrentCell = grid(0, dr.Index)
                'Como ya lo hemos encontrado, retornamos true y salimos del método
                Return True
            End If

        Next
        'Si hemos llegado hasta aquí es que no lo ha encontrado, y devolvemos false
        Return Encontrado
    End Function
    Public Sub filtraTextoGrid(ByVal TextoABuscar As String, ByVal Columna As String, ByRef grid As DataGridView)
        Dim Encontrado As Boolean = False
        Dim valorcelda As String = String.Empty
        ' Blank or whitespace-only text makes every row visible. Otherwise a row stays visible
        ' only if its cell contains the text, and that match is case-sensitive.
        If grid.RowCount = 0 Then Exit Sub
        'Ponemos en null la celda activa para que Windows no me resalte mi búsqueda
        grid.ClearSelection()
        ' A DataGridView cannot hide the row that holds the current cell. Clearing it first lets
        ' any row, including the first one, be set invisible below.
        grid.CurrentCell = Nothing
        'Buscamos Todos los producto que contengan el texto
        For Each dr As DataGridViewRow In grid.Rows
            'cargar la celda por la que se desea buscar
            If dr.IsNewRow Then Continue For
            valorcelda = Convert.ToString(dr.Cells(Columna).Value)
            'validar el nombre del producto 
            If Trim(TextoABuscar) = "" Then
                'Si la celda convertida en cadena es igual al dato buscado, seleccionamos la celda
                dr.Visible = True
            Else
                'Validación de productos encontrados
                If valorcelda.IndexOf(TextoABuscar) >= 0 Then
                    'Comprobamos que el tipo de selección de las filas del DataGridView es toda la fila(para que se seleccione la fila completa)
                    'Con esta propiedad hacemos que aparezca en primer lugar la primera fila que contiene el texto buscado
                    dr.Visible = True
                Else
                    dr.Visible = False
                End If

            End If

        Next


    End Sub
    'Buscar Comida en el Grid Segun la cantidad y el tipo de comida
    Public Function regresarPosicionBusqueda(ByVal TextoABuscar As String, ByVal Columna As String, ByVal Columna2 As String, ByVal id As Integer, ByVal id_promocion As String, ByRef grid As DataGridView, Optional ByVal promo As Boolean = False) As Integer
        ' Returns the index of the first matching row with cantidad_extra above 0, or 0 when the
        ' text is empty, the grid is empty or nothing matches.
        Dim Posicion_Encontrar As Integer = 0

        If TextoABuscar = String.Empty Then
            Return 0
        End If

        If grid.RowCount = 0 Then
            Return 0
        End If

        'Ponemos en null la celda activa para que Windows no me resalte mi búsqueda
        grid.ClearSelection()
        'Buscamos en todas las filas como primera iteración, y en cada una de las celdas de las filas como segunda iteración
        For Each dr As DataGridViewRow In grid.Rows
            If dr.IsNewRow Then Exit For
            If dr.Cells(Columna).Value.ToString() = TextoABuscar And dr.Cells(Columna2).Value.ToString() = id And dr.Cells("promo").Value = Convert.ToInt32(promo) And dr.Cells("id_promocion").Value.ToString = id_promocion And dr.Cells("cantidad_extra").Value.ToString <> "" Then
                'Si la celda convertida en cadena es igual al dato buscado, seleccionamos la celda
                If dr.Cells("cantidad_extra").Value > 0 Then
                    If Not dr.Visible Then dr.Visible = True
                    'Comprobamos que el tipo de selección de las filas del DataGridView es toda la fila(para que se seleccione la fila completa)

                    'Con esta propiedad hacemos que aparezca en primer lugar la primera fila que contiene el texto buscado
                    dr.Selected = True
                    grid.CurrentCell = grid(0, dr.Index)
                    Posicion_Encontrar = dr.Index
                    'Como ya lo hemos encontrado, retornamos true y salimos del método
                    Return Posicion_Encontrar
                End If
            End If

        Next

        'Si hemos llegado hasta aquí es que no lo ha encontrado, y devolvemos false
        Return Posicion_Encontrar
    End Function

    'guardado de grid en excel
    Public Sub GuardarExcel(ByVal progress As ProgressBar, ByVal grid As DataGridView, ByVal label As Label)
        Dim GuardarExcel As New SaveFileDialog

        GuardarExcel.Filter = "Archivo Excel | *.xlsx"
        If GuardarExcel.ShowDialog() = Windows.Forms.DialogResult.OK Then
            progress.Visible = True

            ' Runs only when the user confirms a file name. The Boolean result of the export is
            ' not passed back.
            Call GridAExcel(grid, progress, GuardarExcel.FileName, label)
        End If

    End Sub


    'Función para buscar el texto de una cadena en una caja tipo Combo
    Public Sub BuscaTextoCombo(ByVal Combo As ComboBox, ByVal Criterio As String)
        ' FindString matches from the start of each item, case-insensitively. With no match it
        ' returns -1, and setting -1 clears the selection.
        Dim idx As Integer = Combo.FindString(Criterio)

        Combo.SelectedIndex = idx
    End Sub
    'Función para usar un mensaje tipo MsgBox en cualquier lugar del Programa
    Public Sub Mensaje(ByVal MSG As String, Optional ByVal TipoMensaje As Integer = 1)
        'Exclamación(Advertencia), Información, Sin icono

        Select Case TipoMensaje
            ' 1 shows a plain box, 2 an information icon and 3 an exclamation icon. Any other
            ' value shows nothing.
            Case 1
                MsgBox(MSG, MsgBoxStyle.OkOnly, "Asadero Central")
            Case 2
                MsgBox(MSG, MsgBoxStyle.Information, "Asadero Central")
            Case 3
                MsgBox(MSG, MsgBoxStyle.Exclamation, "Asadero Central")
        End Select

    End Sub
    'Función para usar un mensaje tipo MsgBox en cualquier lugar del Programa
    Public Function MensajeRespuesta(ByVal MSG As String) As MsgBoxResult

        ' The ShowMsg result is returned as a MsgBoxResult, so callers compare it with
        ' MsgBoxResult values.
        Dim msgRes As Integer = ShowMessage.ShowMsg(MSG, "", ShowMsgButtons.ContinueCancel)

        Return msgRes


    End Function

    'Convertir Fehas a Mysql 
    Public Function ConvertirFechaaMysql(ByVal Fechatmp As String) As String
        ' Parsing uses the current culture. Text that is not a date throws FormatException to the
        ' caller.
        Dim Fechatmp1 As Date = Convert.ToDateTime(Fechatmp)

        ' For 7 May 2013 14:05:09 this gives "2013-05-07", the DATE form MySQL accepts.
        Return String.Format("{0:yyyy-MM-dd}", Fechatmp1)
    End Function
    'Convertir Fehas a Mysql 
    Public Function ConvertirFechaHoraaMysql(ByVal Fechatmp As String) As String
        Dim Fechatmp1 As Date = Convert.ToDateTime(Fechatmp)

        ' For 7 May 2013 14:05:09 this gives "2013-05-07 14:05:09", in 24-hour DATETIME form.
        Return String.Format("{0:yyyy-MM-dd HH:mm:ss}", Fechatmp1)
    End Function
    Public Function ConvertirFechaHoraparaLog(ByVal Fechatmp As String) As String
        Dim Fechatmp1 As Date = Convert.ToDateTime(Fechatmp)

        ' Same as the MySQL form but with no colons, so "2013-05-07 140509" can be used in a
        ' Windows file name.
        Return String.Format("{0:yyyy-MM-dd HHmmss}", Fechatmp1)
    End Function


    Public Function ConvertirHoraaMysql(ByVal Fechatmp As String) As String
        Dim Fechatmp1 As Date = Convert.ToDateTime(Fechatmp)

        ' Only hours and minutes in 24-hour form, so 14:05:09 becomes "14:05".
        Return String.Format("{0:HH:mm}", Fechatmp1)
    End Function

    'Cargar imagenes al grid
    Public Function Bytes_Imagen(ByVal Imagen As Byte()) As Drawing.Image
        Dim mstream As System.IO.MemoryStream

        Try
            ' A Nothing array or bytes that are not a readable image both return Nothing.
            If Imagen IsNot Nothing Then
                mstream = New System.IO.MemoryStream(Imagen)
                ' GDI+ needs the source stream to stay open for the whole life of an image made
                ' with FromStream, so mstream is left undisposed here.
                Return Image.FromStream(mstream)
            End If

            Return Nothing

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Public Function fechaLarga(ByVal fecha As Date) As String


        Dim fechaTmp As String = ""
        ' The LongDate text depends on the current culture. The Mid keeps what follows the first
        ' ", ", so "jueves, 7 de mayo de 2013" becomes "7 de mayo de 2013". With no comma, InStr
        ' gives 0, Mid starts at 2, and only the first character is dropped.
        fechaTmp = FormatDateTime(fecha, DateFormat.LongDate)

        '7 de mayo de 2013
        'jueves, 7 de mayo de 2013
        fechaTmp = Mid(fechaTmp, InStr(fechaTmp, ",") + 2, Len(fechaTmp))


        Return fechaTmp

    End Function

    'centrar objetos en pantalla
    Public Sub Centrar(ByVal Objeto As Object)
        Dim wrkArea As Rectangle
        If TypeOf Objeto Is Form Then
            Dim _form As Form = CType(Objeto, Form)
            wrkArea = Screen.PrimaryScreen.WorkingArea
            ' Centres on the primary screen's working area, which excludes the taskbar. For
            ' example, a width of 1920 and a form of 800 gives Left = 560.
            _form.Top = (wrkArea.Height - _form.Height) \ 2
            _form.Left = (wrkArea.Width - _form.Width) \ 2
        Else
            Dim cto As Control = CType(Objeto, Control)
            With cto
                ' A control is centred in its parent's client area, so it must already have a
                ' Parent.
                cto.Top = (.Parent.ClientSize.Height - cto.Height) \ 2
                cto.Left = (.Parent.ClientSize.Width - cto.Width) \ 2
            End With
        End If
    End Sub
    Public Sub CentrarHorizontal(ByVal Objeto As Object)
        Dim wrkArea As Rectangle
        If TypeOf Objeto Is Form Then
            Dim _form As Form = CType(Objeto, Form)
            wrkArea = Screen.PrimaryScreen.WorkingArea
            _form.Left = (wrkArea.Width - _form.Width) \ 2
        Else
            Dim cto As Control = CType(Objeto, Control)
            With cto

                cto.Left = (.Parent.ClientSize.Width - cto.Width) \ 2
            End With
        End If
    End Sub

    'evento para no permitir textos con comillas y apostrofes

    Public Sub SinComillas(ByVal Texto As String, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Every key press empties the system clipboard.
        Clipboard.Clear()
        If e.KeyChar = Convert.ToChar(34) Or e.KeyChar = Convert.ToChar(39) Then
            e.KeyChar = ""
        End If
        ' Once the text already holds a quote or an apostrophe, every further key is blocked,
        ' including backspace.
        If Texto.Contains(Convert.ToChar(34)) Or Texto.Contains(Convert.ToChar(39)) Then
            e.KeyChar = ""

        End If
    End Sub

    'evento para no permitir cadenas con comas

    Public Sub SinComas(ByVal Texto As String, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Clipboard.Clear()
        If e.KeyChar = ","c Then
            e.KeyChar = ""
        End If

    End Sub

    'crear un respaldo automático
    Public Function Respaldos(ByRef cnx As ClassConexion) As Boolean
        ' The HH specifier is the 24-hour clock. For example, 7 May 2013 at 14:05:09 gives
        ' "070513-14-05-09", and the file is named <branch>_070513-14-05-09.sql.
        Dim NData = DateTime.Now.ToString("ddMMyy-HH-mm-ss")
        Dim p As New Process
        Try
            Dim dir As String = "C:\Dropbox\" & nombreSuc

            ' The branch folder is created on first use so that the dump and the text logs have
            ' somewhere to go.
            If Not Directory.Exists(dir) Then
                'Creamos el directorio
                Directory.CreateDirectory(dir)
            End If
            ' mysqldump is expected next to the executable. -R adds stored routines to the dump
            ' and -r writes the output to the quoted file in the branch folder.
            Dim oStartInfo As New ProcessStartInfo(AppDomain.CurrentDomain.BaseDirectory + "\mysqldump.exe", " --host=" & IP_System & " --user=root  lannenex -R -r  """ & dir & "\" & nombreSuc & "_" & NData & ".sql"" ")
            ' The password goes to mysqldump in its environment, not on the command line that process listings show.
            oStartInfo.UseShellExecute = False
            oStartInfo.CreateNoWindow = True
            oStartInfo.EnvironmentVariables("MYSQL_PWD") = "YOUR_DB_PASSWORD"
            oStartInfo.WindowStyle = ProcessWindowStyle.Hidden
            p.StartInfo = oStartInfo
            ' Start does not wait for the dump to finish. A True result means mysqldump was
            ' launched, not that the backup file is complete.
            p.Start()
        Catch ex As Exception
            cnx.Log(ex.ToString() & " " & ex.Message, "ClassFunciones", "Respaldos")
            Return False
        End Try

        Return True
    End Function

    Public Function quitarSaltosLinea(ByVal texto As String, ByVal caracterReemplazar As String) As String
        Dim regresaCadena As String
        If Trim(texto).Length > 0 Then


            ' CR and LF are replaced separately, so a CRLF pair becomes two replacement strings
            ' before the collapse below.
            regresaCadena = Replace(Replace(texto, vbLf, caracterReemplazar), vbCr, caracterReemplazar)
            ' For example, "a\r\nb" with " " becomes "a  b", and then "a b". Whitespace-only input
            ' returns "".
            regresaCadena = Regex.Replace(regresaCadena, " {2,}", " ")
        Else
            regresaCadena = ""
        End If


        Return regresaCadena
    End Function

    Public Function regresarPosicion(ByVal TextoABuscar As String, ByVal Columna As String, ByRef grid As DataGridView) As Integer
        ' -1 means not found, an empty text or empty grid, or an exception while reading cells.
        Dim Posicion_Encontrar As Integer = -1

        If TextoABuscar = String.Empty Then
            Return Posicion_Encontrar
        End If

        If grid.RowCount = 0 Then
            Return Posicion_Encontrar
        End If

        'Ponemos en null la celda activa para que Windows no me resalte mi búsqueda
        grid.ClearSelection()
        'Buscamos en todas las filas como primera iteración, y en cada una de las celdas de las filas como segunda iteración
        Try
            For Each dr As DataGridViewRow In grid.Rows

                ' The match is made current at column 1, so the grid needs at least two columns.
                If dr.Cells(Columna).Value.ToString() = TextoABuscar Then
                    'Si la celda convertida en cadena es igual al dato buscado, seleccionamos la celda
                    If Not dr.Visible Then dr.Visible = True
                    'Comprobamos que el tipo de selección de las filas del DataGridView es toda la fila(para que se seleccione la fila completa)
                    dr.Selected = True
                    'Con esta propiedad hacemos que aparezca en primer lugar la primera fila que contiene el texto buscado
                    grid.CurrentCell = grid(1, dr.Index)
                    Posicion_Encontrar = dr.Index
                    'Como ya lo hemos encontrado, retornamos  el indice  y salimos del método
                    Return Posicion_Encontrar

                End If

            Next
        Catch ex As Exception

            Return -1

        End Try

        'Si hemos llegado hasta aquí es que no lo ha encontrado, y devolvemos -1
        Return Posicion_Encontrar
    End Function

    Public Function RespaldoInformacionSqlconsulta(ByVal ElGrid As DataGridView, ByVal path As String) As Boolean
        Dim X As Microsoft.Office.Interop.Excel.Application = _
       New Microsoft.Office.Interop.Excel.Application
        Dim hoja_trabajo As Microsoft.Office.Interop.Excel.Worksheet

        Try
            Dim libros_trabajo As Microsoft.Office.Interop.Excel.Workbook = X.Workbooks.Add
            hoja_trabajo = _
                libros_trabajo.Worksheets.Add()
            'Recorremos todas las filas, y todas las columnas de la grilla
            Dim nNumColumnas As Integer
            Dim nNumFilas As Integer
            nNumColumnas = ElGrid.ColumnCount
            nNumFilas = ElGrid.RowCount


            Dim i As Integer
            Dim j As Integer

            For i = 1 To nNumColumnas
                hoja_trabajo.Cells.Item(1, i) = _
                    ElGrid.Columns(i - 1).Name.ToString
            Next
            For i = 0 To nNumFilas - 1
                For j = 0 To nNumColumnas - 1
                    hoja_trabajo.Cells.Item(i + 2, j + 1) = _
                            ElGrid.Rows(i).Cells(j).Value

                Next

            Next
            hoja_trabajo.Rows.Item(1).Font.Bold = 1
            hoja_trabajo.Rows.Item(1).HorizontalAlignment = 3

            hoja_trabajo.Columns.AutoFit()

            libros_trabajo.SaveAs(path)
            hoja_trabajo = Nothing
            libros_trabajo = Nothing
            ' Unlike GridAExcel, this shows no progress and no messages and always closes Excel
            ' after saving. Failures show only as a False result.
            X.Quit()
            X = Nothing


        Catch ex As Exception
            If X IsNot Nothing Then X.Quit()

            Return False
        End Try

        Return True
    End Function

    Public Function GridRojo(ByVal GRID As DataGridView, ByVal Columna As String, ByVal valor As String, ByVal color As Color) As Boolean
        Try
            Dim Flag As Boolean
            Dim I As Integer
            For I = 0 To GRID.RowCount
                For Each Fila As DataGridViewRow In GRID.Rows
                    If Fila.Cells(Columna).Value IsNot DBNull.Value And Fila.Cells(Columna).Value IsNot Nothing Then
                        If Fila.Cells(Columna).Value = valor Then
                            Fila.DefaultCellStyle.BackColor = color
                            Flag = True
                        Else
                            ' Non-matching, non-empty rows are reset to DarkSalmon, while empty
                            ' cells keep their colour.
                            Fila.DefaultCellStyle.BackColor = System.Drawing.Color.DarkSalmon
                        End If
                    End If
                Next
            Next
            Return Flag
        Catch ex As Exception
            Return False
        End Try
    End Function
    'Valida si el formulario esta abierto
    Public Function CheckForm(ByVal _form As System.Windows.Forms.Form) As Form
        For Each frm As Form In Application.OpenForms
            ' Returns the open form with the same Name, or Nothing, so an existing instance can be
            ' reused.
            If frm.Name = _form.Name Then
                Return frm
            End If
        Next
        Return Nothing
    End Function
    'Muestra el control (como puede ser un textbox) donde estaba colocado anteriormente el cursor antes de abrir cualquier forma
    Public Function RegresaFocusAnterior() As Control

        Dim objeto As New Control

        For Each formapadre As Form In Application.OpenForms
            objeto = New Control
            objeto = formapadre
            objeto.Name = Trim(formapadre.Name)
            Dim control As ContainerControl = TryCast(objeto, ContainerControl)
            ' Follows ActiveControl down through nested containers to the focused control. The
            ' last form in OpenForms decides the result, which can be Nothing when that form has
            ' no active control.
            While control IsNot Nothing

                objeto = control.ActiveControl
                control = TryCast(objeto, ContainerControl)
            End While

        Next

        Return objeto
    End Function

    Public Function imprimirPantalla(ByVal ruta As String) As Boolean

        Try
            Dim stamaño As Size = Screen.PrimaryScreen.Bounds.Size
            Using imgImagendelPantalla As New Bitmap(stamaño.Width, stamaño.Height)
            Using gPantalla As Graphics = Graphics.FromImage(imgImagendelPantalla)


            ' Captures the primary screen only, starting from its top-left corner at its full
            ' size.
            gPantalla.CopyFromScreen(0, 0, 0, 0, stamaño)
            imgImagendelPantalla.Save(ruta)
            End Using
            End Using

        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    'this function delete the sparse space and remain only one space in the text.
    Public Function quitarEspaciosDobles(ByVal cadena As String) As String
        Dim cadenaDevolver As String = ""

        ' \s matches tabs and line breaks too. "  a\t\tb " becomes " a b ", with leading and
        ' trailing runs kept as one space.
        Dim pat As String = "\s+"
        Dim rep As String = " "
        Dim rgx As New Regex(pat)
        If Trim(cadena).Length > 0 Then
            cadenaDevolver = rgx.Replace(cadena, rep)

        Else
            Return ""
        End If

        Return (cadenaDevolver)
    End Function


    'función para guardar mensajes en archivos txt
    Public Function guardarTxt(ByVal nombreArchivo As String, ByVal texto As String) As Boolean
        Dim stream As Stream = Nothing
        Dim writer As StreamWriter = Nothing
        Dim directorio As String = Nothing
        Dim route As String = ""
        Try

            'revisar directorio
            If Not Directory.Exists("C:\Dropbox\" & nombreSuc) Then
                'Creamos el directorio
                Directory.CreateDirectory("C:\Dropbox\" & nombreSuc)
            End If
            ' Each name maps to one text file in the branch folder. Entries are appended, never
            ' overwritten.
            route = "C:\Dropbox\" & nombreSuc & "\" & nombreArchivo & ".txt"

            If Not File.Exists(route) Then
                ' The header line is written only when the file is first created.
                Using sw1 As StreamWriter = File.CreateText(route)
                    sw1.WriteLine("Comienza Log")
                End Using
            End If

            Using sw As StreamWriter = File.AppendText(route)
                ' Each entry is the global timestamp, the text and a blank separator line.
                sw.WriteLine(fechaHora)
                sw.WriteLine(texto)
                sw.WriteLine("")

            End Using

        Catch ex As Exception

            Return False

        End Try


        Return True
    End Function
    Public Sub LetrasyNumeros(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (Char.IsDigit(e.KeyChar) = True) Or InStr(1, "0123456789." & Chr(8), e.KeyChar) = 0 Or e.KeyChar.ToString = "." Or (Char.IsControl(e.KeyChar) = True) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Public Sub AlternarColoresGrid(ByVal DataGrid As DataGridView)
        With DataGrid
            ' Colours are applied only when the grid has rows.
            If DataGrid.RowCount > 0 Then 'Preguntas las cantidad de filas DEBEN SER MAYOR DE 0
                .RowsDefaultCellStyle.BackColor = Color.LightBlue
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End If
        End With
    End Sub

    Public Function limpiarGrid(ByVal grid As DataGridView) As Boolean
        Try
            If grid.DataSource IsNot Nothing Then
                Dim dt As DataTable
                ' Removes the rows and keeps the column schema. A DataSource that is not a
                ' DataTable makes the cast throw and returns False.
                dt = CType(grid.DataSource, DataTable)
                dt.Rows.Clear()
            End If
            Return True
        Catch ex As Exception

            Return False
        End Try
    End Function

    Public Function redondearDecimal(ByVal numero As Decimal, ByVal decimales As Integer) As Decimal
        Try
            ' Whole numbers are returned unchanged, whatever the number of decimals.
            If numero Mod 1 = 0 Then
                numero = Math.Truncate(numero)
            Else
                decimales = Math.Pow(10, decimales)
                ' This truncates toward zero rather than rounding. For example, 2.678 with 2
                ' decimals gives 267.8, truncated to 267, which is 2.67. Likewise -2.678 gives
                ' -2.67.
                numero = Math.Truncate(numero * decimales) / decimales
            End If
            Return numero
        Catch ex As Exception

            Return 0.0
        End Try
    End Function
    'Función que valida si el formulario esta abierto 
    Public Function EstaAbierto(ByVal Myform As Form)
        Dim Res As Boolean = False
        Res = False

        For Each F As Form In Application.OpenForms
            ' Names are compared after trimming. True if any open form has that name.
            If Trim(F.Name) = Trim(Myform.Name) Then
                Res = True
            End If
        Next


        Return Res
    End Function

    Public Sub cerrarVentaTelefono()
        Dim cnx As New ClassConexion
        Try


            ' The configuration row is reset only while the phone-sales form is open.
            If EstaAbierto(FormVentaTelefonoNew) Then
                cnx.manipuladorDatos("Update ConfiguracionesAuditoria Set Valor = 0 Where ID_ConfiguracionesAuditoria = 23", False)
            End If


        Catch ex As Exception
            cnx.Log(ex.Message, "ClassFunciones", "cerrarVentaTelefono()")

        End Try

    End Sub


    Public Function verificarUsaPantalla() As Boolean
        Dim cnx As New ClassConexion
        Try
            ' Only an active branch row is read. Any error gives False.
            Return cnx.DevolverCAMPO("ClassFunciones_VerificaUsoPantalla", "SELECT USAPANTALLA FROM SUCURSAL WHERE ID_SUCURSAL=" & IDSucursal & " AND ACTIVA=1;")
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassFunciones", "verificarUsaPantalla()")
            Return False
        End Try
    End Function

    Public Function resetearProduccionSucursal(ByVal idArticulo As Integer) As Boolean

        Dim cnx As New ClassConexion
        Dim resetear As Boolean = False

        Try

            Dim fechaBD As String = cnx.DevolverCAMPO("ClassFunciones_resetearProduccionSucursal", "SELECT DATE(FECHAHORAPENDIENTE) FROM PRODUCCIONSUCURSAL WHERE ID_SUCURSAL=" & IDSucursal & " AND ID_ARTICULO=" & idArticulo & ";")
            ' Both dates come from the database server, so the daily reset follows the server's
            ' calendar, not the till's clock. The comparison is between the two returned strings.
            Dim fechaSistema As String = cnx.DevolverCAMPO("ClassFunciones_resetearProduccionSucursal", "SELECT CURDATE();")


            ' A match means the counters were already reset today. True is returned only when the
            ' update below is issued.
            If fechaBD = fechaSistema Then
                'No hace nada
                resetear = False

            Else
                ' Zeroes both counters and stamps the row with the server's now(). The stored date
                ' then equals CURDATE(), so any later call on the same day takes the branch above
                ' and leaves the counters alone.
                cnx.manipuladorDatos("Update produccionsucursal set cantidadproducida=0, cantidadpendiente=0, fechahorapendiente=now() where id_articulo=" & idArticulo & " and id_sucursal=" & IDSucursal & ";", False)
                resetear = True
            End If

            Return resetear

        Catch ex As Exception
            cnx.Log(ex.Message, "ClassFunciones", "resetearProduccionSucursal()")

            Return False
        End Try
    End Function


    Public Function restarArticuloProducido(ByVal idarticulo As Integer, ByVal cantidad As Double) As Boolean
        Dim res As Boolean = False
        Dim cnx As New ClassConexion
        Dim cantAProducir As Double

        Try
            ' The row must carry today's date in FECHAHORAPENDIENTE. Call
            ' resetearProduccionSucursal first on a new day so that the update below finds the
            ' row.
            cantAProducir = cnx.DevolverCAMPO("ClassFunciones_restarPolloProducido", "SELECT CANTIDADPRODUCIDA FROM PRODUCCIONSUCURSAL WHERE ID_SUCURSAL=" & IDSucursal & " AND ID_ARTICULO= " & idarticulo & " AND DATE(FECHAHORAPENDIENTE)=CURDATE();")
            ' Subtracts only when today's produced count covers the whole quantity. For example,
            ' with 10 produced, selling 3 leaves 7, while selling 12 is refused with a message and
            ' nothing changes.
            If cantAProducir >= cantidad Then
                cnx.manipuladorDatos("UPDATE PRODUCCIONSUCURSAL SET CANTIDADPRODUCIDA=CANTIDADPRODUCIDA-" & cantidad & " WHERE ID_SUCURSAL=" & IDSucursal & " AND ID_ARTICULO= " & idarticulo & " AND DATE(FECHAHORAPENDIENTE)=CURDATE();", False)
                res = True
            Else
                ShowMessage.ShowMsg("NO HAY SUFICIENTES POLLOS HORNEADOS DISPONIBLES. FAVOR DE PRODUCIRLOS")
                res = False
            End If
            Return res

        Catch ex As Exception
            cnx.Log(ex.Message, "ClassFunciones", "restarArticuloProducido()")

            ' Nothing converts to False for a Boolean, so a database error reads the same as a
            ' refused subtraction.
            Return Nothing
        End Try
    End Function

    Public Sub sumarArticuloProducido(ByVal idarticulo As Integer, ByVal cantidad As Double)
        Dim cnx As New ClassConexion

        Try

            ' Only a row stamped with today's date is incremented. If today's reset has not run,
            ' the statement matches no row and the count is not added.
            cnx.manipuladorDatos("UPDATE PRODUCCIONSUCURSAL SET CANTIDADPRODUCIDA=CANTIDADPRODUCIDA + " & cantidad & " WHERE ID_SUCURSAL=" & IDSucursal & " AND ID_ARTICULO= " & idarticulo & " AND DATE(FECHAHORAPENDIENTE)=CURDATE();", False)
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassFunciones", "sumarArticuloProducido()")

        End Try
    End Sub

    Public Function gridAdatatable(ByVal dgv As DataGridView) As DataTable

        If dgv Is Nothing Then
            'dgv no puede ser nula...
            Return Nothing
        End If

        Dim result As New DataTable()

        'Genera las columnas del DataTable
        For Each col As DataGridViewColumn In dgv.Columns
            ' Every column is typed as String, so numbers and dates come back as text.
            Dim c As DataColumn = New Data.DataColumn(col.Name, System.Type.GetType("System.String"))
            ' Grid columns with the same name produce one DataTable column, and later values
            ' overwrite earlier ones in the same row.
            If Not result.Columns.Contains(col.Name) Then
                result.Columns.Add(c)
            End If
        Next

        'Genera las rows del DataTable
        For Each dgvr As DataGridViewRow In dgv.Rows
            Dim row As DataRow = result.NewRow()
            For Each col As DataGridViewColumn In dgv.Columns
                Dim value = dgvr.Cells(col.Name).Value
                ' Empty cells become DBNull, because a DataRow cannot hold Nothing.
                row.Item(col.Name) = If(value Is Nothing, DBNull.Value, value)
            Next
            result.Rows.Add(row)
        Next


        Return result
    End Function
    Public Function gridAdatatable2(ByVal dgt As DataGridView) As DataTable
        ' This returns the grid's own bound DataTable, not a copy. Changes to the result show up
        ' in the grid. A DataSource that is not a DataTable makes the cast throw.
        Return CType(dgt.DataSource, DataTable)
    End Function

    Public Sub SinPunto(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Blocks every dot. The overload taking Texto behaves the same and ignores Texto.
        If e.KeyChar = Convert.ToChar(46) Then
            e.KeyChar = ""
        End If
    End Sub
End Class
