''' <summary>
''' Declares a class with no members, fields or behavior of its own.
''' </summary>
Class FormMovimientosArticulo

End Class
