''' <summary>
''' Notice with the pinpad's error reply (lblRespuesta), shown by ClassPinPadBanorte.fnTransaccion.
''' </summary>
Public Class FormAvisoPinPad
End Class
