Imports MySql.Data.MySqlClient
Class FormAltaCP
    ''' <summary>
    ''' Controls stay Nothing until InitializeComponent runs, so keep that call first.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub
End Class
