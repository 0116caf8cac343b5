' Stand-in for the maker's framework Jallavik.Framework (not available): the database connection manager.
Imports System.Configuration
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Jallavik.Framework.App

Namespace Jallavik.Framework.Data

    Public Enum enDBMSTypes
        SqlCe40 = 1
        SqlCeLocalDB = 2
    End Enum

    ''' <summary>
    ''' One connection setting.
    ''' </summary>
    Public Class clConnectionInfo
        Public Property ConnectionString As String

        Public Sub New(sConnectionString As String)
            ConnectionString = sConnectionString
        End Sub
    End Class

    ''' <summary>
    ''' Connection settings of the program. The database is served by the SQL Server stand-in on loopback, so every
    ''' default connection points there, at the port of the setting SqlServerPort. The chosen setting is kept in the
    ''' registry under HKCU\Software\Jallavik\&lt;product&gt; (Mono keeps that registry in a file).
    ''' </summary>
    Public Class clConnectionMan
        Private Shared iServerPort As Integer

        ''' <summary>
        ''' Port of the database server: appSettings "SqlServerPort" of the program's config, 14330 without it.
        ''' </summary>
        Public Shared Property ServerPort As Integer
            Get
                If iServerPort = 0 AndAlso Not Integer.TryParse(ConfigurationManager.AppSettings("SqlServerPort"), iServerPort) Then
                    iServerPort = 14330
                End If
                Return iServerPort
            End Get
            Set(value As Integer)
                iServerPort = value
            End Set
        End Property

        Public Property DatabaseType As enDBMSTypes = enDBMSTypes.SqlCe40
        Public Property DefaultDatabaseName As String = "adrfu"
        Public ReadOnly Property MyConnection As New clConnectionInfo(String.Empty)

        Public ReadOnly Property DefaultRemoteConnection As clConnectionInfo
            Get
                Return priDefaultConnection()
            End Get
        End Property

        Public ReadOnly Property DefaultLocalDBConnection As clConnectionInfo
            Get
                Return priDefaultConnection()
            End Get
        End Property

        Public ReadOnly Property DefaultLocalConnection As clConnectionInfo
            Get
                Return priDefaultConnection()
            End Get
        End Property

        Private Function priDefaultConnection() As clConnectionInfo
            Return New clConnectionInfo(String.Format("Data Source=127.0.0.1,{0};Initial Catalog={1};User ID=adr;Password=adr;Pooling=false",
                                                      ServerPort, DefaultDatabaseName))
        End Function

        Private ReadOnly Property RegistryPath As String
            Get
                Return "Software\Jallavik\" & BaseApp.Current.ProductInternalCode
            End Get
        End Property

        ''' <summary>
        ''' Reads the saved setting; False when there is none.
        ''' </summary>
        Public Function LoadFromRegistry() As Boolean
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(RegistryPath)
                If key Is Nothing Then Return False
                Dim sConnection As String = TryCast(key.GetValue("ConnectionString"), String)
                If String.IsNullOrEmpty(sConnection) Then Return False
                MyConnection.ConnectionString = sConnection
                DatabaseType = CType(key.GetValue("DatabaseType", CInt(DatabaseType)), enDBMSTypes)
                Return True
            End Using
        End Function

        Public Sub SaveToRegistry()
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(RegistryPath)
                key.SetValue("ConnectionString", MyConnection.ConnectionString)
                key.SetValue("DatabaseType", CInt(DatabaseType), RegistryValueKind.DWord)
            End Using
        End Sub

        ''' <summary>
        ''' There is no local database file here: the database lives in the server stand-in. So this answers whether
        ''' that server answers on the default connection (waiting 2 seconds at most).
        ''' </summary>
        Public Function CheckDatabaseFile() As Boolean
            Dim csb As New SqlConnectionStringBuilder(DefaultLocalConnection.ConnectionString) With {.ConnectTimeout = 2}
            Return TestConnection(New clConnectionInfo(csb.ConnectionString), False)
        End Function

        ''' <summary>
        ''' Opens the connection once; with bShowErrors the reason of a failure is shown.
        ''' </summary>
        Public Function TestConnection(conn As clConnectionInfo, bShowErrors As Boolean) As Boolean
            Try
                Using cn As New SqlConnection(conn.ConnectionString)
                    cn.Open()
                End Using
                Return True
            Catch ex As Exception
                If bShowErrors Then
                    BaseApp.Current.EventMan.Generate(BaseApp.GetString("Impossibile collegarsi al database."), ex)
                    BaseApp.Current.EventMan.Display()
                End If
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The connection window: the connection string can be typed and tested. OK takes it as MyConnection; with
        ''' bMustConnect (start-up) OK is taken only when the connection opens.
        ''' </summary>
        Public Function LoadFromWindow(Optional bMustConnect As Boolean = True) As DialogResult
            Using frm As New frmConnection(Me, bMustConnect)
                frm.ConnectionString = If(String.IsNullOrEmpty(MyConnection.ConnectionString), DefaultRemoteConnection.ConnectionString,
                                          MyConnection.ConnectionString)
                Dim res As DialogResult = frm.ShowDialog()
                If res = DialogResult.OK Then MyConnection.ConnectionString = frm.ConnectionString
                Return res
            End Using
        End Function
    End Class

End Namespace
