''' <summary>
''' Shows modal message dialogs that are built in code. Both ShowMsg overloads choose a system icon
''' and a button set from these enums and hand off to Mostrar. Mostrar places the icon, a bold main
''' text, an optional regular second text and a row of buttons, then waits. The Sub always shows one
''' ACEPTAR button and drops the result; the Function returns the DialogResult of the button
''' pressed, whether by click, Enter or Esc.
''' </summary>
Public Enum ShowMsgImage
    Alert
    Confirm
    Critical
    Exclamation
    Info
    Security
    UnderConstruction
End Enum

Public Enum ShowMsgButtons
    OkOnly
    YesNo
    YesNoCancel
    ContinueCancel
End Enum

Public Enum ShowMsgDefaultButton
    Button1
    Button2
End Enum

'Mensajes del sistema: una ventana con el texto, la imagen del tipo de mensaje y los botones pedidos
Module ShowMessage

    'Mensaje informativo con la imagen de su tipo y un solo botón ACEPTAR
    Public Sub ShowMsg(ByVal msg As String, ByVal img As ShowMsgImage, Optional ByVal title As String = "")
        Dim icono As Icon
        Select Case img
            Case ShowMsgImage.Alert, ShowMsgImage.Exclamation
                icono = SystemIcons.Warning
            Case ShowMsgImage.Confirm
                icono = SystemIcons.Question
            Case ShowMsgImage.Critical
                icono = SystemIcons.Error
            Case ShowMsgImage.Security
                icono = SystemIcons.Shield
            ' Info, UnderConstruction and any other value fall through to the Information icon.
            Case Else
                icono = SystemIcons.Information
        End Select
        ' msg becomes the bold main text and the second text stays empty, so no second label is
        ' made.
        Mostrar(msg, "", icono, ShowMsgButtons.OkOnly, ShowMsgDefaultButton.Button1, title)
    End Sub

    'Pregunta: title es el texto principal, msg el texto de abajo; devuelve el botón que se pulsó
    Public Function ShowMsg(ByVal title As String, Optional ByVal msg As String = "", Optional ByVal buttons As ShowMsgButtons = ShowMsgButtons.OkOnly,
                            Optional ByVal defaultButton As ShowMsgDefaultButton = ShowMsgDefaultButton.Button1, Optional ByVal caption As String = "") As DialogResult
        ' Only OkOnly gets the Information icon; any set of two or three buttons gets the Question
        ' icon.
        Return Mostrar(title, msg, If(buttons = ShowMsgButtons.OkOnly, SystemIcons.Information, SystemIcons.Question), buttons, defaultButton, caption)
    End Function

    Private Function Mostrar(ByVal texto As String, ByVal texto2 As String, ByVal icono As Icon, ByVal buttons As ShowMsgButtons,
                             ByVal defaultButton As ShowMsgDefaultButton, ByVal caption As String) As DialogResult
        Dim resultados() As DialogResult
        Dim textos() As String
        Select Case buttons
            Case ShowMsgButtons.YesNo
                resultados = {DialogResult.Yes, DialogResult.No}
                textos = {"SÍ", "NO"}
            Case ShowMsgButtons.YesNoCancel
                resultados = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
                textos = {"SÍ", "NO", "CANCELAR"}
            Case ShowMsgButtons.ContinueCancel
                ' CONTINUAR returns OK, not Yes, so callers of ContinueCancel must test for
                ' DialogResult.OK.
                resultados = {DialogResult.OK, DialogResult.Cancel}
                textos = {"CONTINUAR", "CANCELAR"}
            Case Else
                resultados = {DialogResult.OK}
                textos = {"ACEPTAR"}
        End Select

        Using frm As New Form
            frm.Text = If(caption = "", "LANNENEX", caption)
            frm.FormBorderStyle = FormBorderStyle.FixedDialog
            ' There is no title-bar close button; the AcceptButton and CancelButton set below give
            ' the dialog Enter and Esc.
            frm.ControlBox = False
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowInTaskbar = False
            frm.TopMost = True
            frm.AutoSize = True
            frm.AutoSizeMode = AutoSizeMode.GrowAndShrink
            frm.Font = New Font("Segoe UI", 11.25!, FontStyle.Bold)

            Dim imagen As New PictureBox
            imagen.Image = icono.ToBitmap
            imagen.SizeMode = PictureBoxSizeMode.CenterImage
            imagen.Size = New Size(48, 48)
            imagen.Location = New Point(15, 15)
            frm.Controls.Add(imagen)

            Dim lbTexto As New Label
            lbTexto.AutoSize = True
            ' Width is capped at 520 pixels so long text wraps; a height of 0 leaves the height
            ' unbounded.
            lbTexto.MaximumSize = New Size(520, 0)
            lbTexto.Location = New Point(75, 15)
            lbTexto.Text = texto
            frm.Controls.Add(lbTexto)
            ' Example: one line of text ends above the icon's bottom at 63 (15 + 48), so abajo is
            ' 63 and the buttons start at 78.
            Dim abajo As Integer = Math.Max(imagen.Bottom, lbTexto.Bottom)
            If texto2 <> "" Then
                Dim lbTexto2 As New Label
                lbTexto2.AutoSize = True
                lbTexto2.MaximumSize = New Size(520, 0)
                lbTexto2.Font = New Font("Segoe UI", 11.25!, FontStyle.Regular)
                lbTexto2.Location = New Point(75, lbTexto.Bottom + 10)
                lbTexto2.Text = texto2
                frm.Controls.Add(lbTexto2)
                abajo = Math.Max(abajo, lbTexto2.Bottom)
            End If

            Dim panelBotones As New FlowLayoutPanel
            panelBotones.AutoSize = True
            panelBotones.Location = New Point(75, abajo + 15)
            panelBotones.Padding = New Padding(0, 0, 0, 10)
            For i As Integer = 0 To resultados.Length - 1
                Dim boton As New Button
                boton.Text = textos(i)
                boton.DialogResult = resultados(i)
                boton.Size = New Size(120, 36)
                panelBotones.Controls.Add(boton)
            Next
            frm.Controls.Add(panelBotones)

            ' Button1 is 0 and Button2 is 1, clamped to the last index: YesNo with Button2 focuses
            ' NO, while OkOnly with Button2 falls back to ACEPTAR.
            Dim porDefecto As Control = panelBotones.Controls(Math.Min(CInt(defaultButton), resultados.Length - 1))
            frm.AcceptButton = CType(porDefecto, IButtonControl)
            ' Esc always presses the last button: NO for YesNo, CANCELAR for the sets that have
            ' it, and ACEPTAR when it is alone.
            frm.CancelButton = CType(panelBotones.Controls(resultados.Length - 1), IButtonControl)
            frm.ActiveControl = porDefecto
            ' Each button's DialogResult closes the form and becomes this return value; Using then
            ' disposes the form.
            Return frm.ShowDialog()
        End Using
    End Function

End Module
