Imports Gma.QrCodeNet.Encoding
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Net
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports DPFP
Imports DPFP.Capture
Public Class MysqlBackup
    Public cnx As ClassConexion
    Public Sub New()
        cnx = New ClassConexion
    End Sub
    ''' <summary>
    ''' Dumps table consultasql only when this machine's IPv4 equals the active branch's registered
    ''' IP; otherwise does nothing.
    ''' </summary>
    Public Sub Respaldar()
        ' "HH" is the 24-hour clock, so 3:07:09 AM and PM give "03.07.09" and "15.07.09" in the name.
        Dim actual As String = DateTime.Now.ToString("dd.MM.yyyy.HH.mm.ss") 'formato del nombre del achivo con fecha y hora.

        Dim IP As String = GetMyIp()
        Dim ipSucursal As String = cnx.DevolverCAMPO("", "SELECT IP FROM sucursal WHERE id_sucursal = " & IDSucursal & " AND activa = 1")
        If IP = ipSucursal Then
            ' Creates the branch folder under the synced root if it is missing.
            Dim existeCarpeta As Boolean = System.IO.Directory.Exists("C:\Dropbox\" & ModuloVariablesGlobales.nombreSuc)
            If Not existeCarpeta Then
                System.IO.Directory.CreateDirectory("C:\Dropbox\" & ModuloVariablesGlobales.nombreSuc)
            End If

            Dim cmd As New Process() 'crea un objeto Process
            With cmd
                .StartInfo.FileName = "cmd.exe"
                .StartInfo.UseShellExecute = False
                ' mysqldump is run from this folder, so it is found without a full path.
                .StartInfo.WorkingDirectory = "C:\program files\MySQL\Mysql server 5.5\bin"
                .StartInfo.RedirectStandardInput = True
                .StartInfo.RedirectStandardOutput = True
                .Start()

                Dim cmdstream As StreamWriter = .StandardInput
                Dim cmdOutputReader As StreamReader = .StandardOutput
                ' The ">" redirection is done by cmd, which is why the dump goes through cmd.exe.
                cmdstream.WriteLine("mysqldump -u lannenex -pYOUR_PASSWORD lannenex consultasql > ""C:\Dropbox\" & ModuloVariablesGlobales.nombreSuc & "\Consultasql_" & actual & ".sql""")
                ' Closing input ends cmd after this single command, so WaitForExit can return.
                cmdstream.Close()

                .WaitForExit() 'espera que se ejecute el comando para poder cerrar el cmd
                .Close() 'cierra el proceso cmd windows
            End With
        Else
            Exit Sub
        End If

    End Sub

    Private Function GetMyIp() As String
        'Return the local IP address.
        Return (From ip In System.Net.Dns.GetHostEntry(My.Computer.Name).AddressList Where ip.AddressFamily = AddressFamily.InterNetwork).FirstOrDefault().ToString()
    End Function
End Class
