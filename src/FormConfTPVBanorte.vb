''' <summary>
''' Form holding a connection field and a pin-pad object, with no members.
''' </summary>
Public Class FormConfTPVBanorte
    Private cnx As ClassConexion
    Private banorte As New ClassPinPadBanorte
End Class
