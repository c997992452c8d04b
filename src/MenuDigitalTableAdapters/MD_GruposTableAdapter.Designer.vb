Namespace MenuDigitalTableAdapters

    Public Class MD_GruposTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter

        Private _connection As Global.System.Data.SqlClient.SqlConnection

        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand

        Private _clearBeforeFill As Boolean

        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub

        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property

        Friend ReadOnly Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
        End Property

        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property

        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property

        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "MD_Grupos"
            tableMapping.ColumnMappings.Add("IdGrupo", "IdGrupo")
            tableMapping.ColumnMappings.Add("ABO", "ABO")
            tableMapping.ColumnMappings.Add("NombreGrupo", "NombreGrupo")
            tableMapping.ColumnMappings.Add("DescripcionGrupo", "DescripcionGrupo")
            tableMapping.ColumnMappings.Add("ImagenGrupo", "ImagenGrupo")
            tableMapping.ColumnMappings.Add("CodigoGrupoCyravan", "CodigoGrupoCyravan")
            tableMapping.ColumnMappings.Add("OrdenEnPantalla", "OrdenEnPantalla")
            tableMapping.ColumnMappings.Add("Color", "Color")
            tableMapping.ColumnMappings.Add("Inactivo", "Inactivo")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM MD_Grupos WHERE IdGrupo = @Original_IdGrupo"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IdGrupo", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IdGrupo", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO MD_Grupos (ABO, NombreGrupo, DescripcionGrupo, ImagenGrupo, CodigoGr"& _ 
                "upoCyravan, OrdenEnPantalla, Color, Inactivo) VALUES (@ABO, @NombreGrupo, @Descr"& _ 
                "ipcionGrupo, @ImagenGrupo, @CodigoGrupoCyravan, @OrdenEnPantalla, @Color, @Inact"& _ 
                "ivo)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me.AgregaParametros(Me._adapter.InsertCommand)
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE MD_Grupos SET ABO = @ABO, NombreGrupo = @NombreGrupo, DescripcionGrupo = "& _ 
                "@DescripcionGrupo, ImagenGrupo = @ImagenGrupo, CodigoGrupoCyravan = @CodigoGrupo"& _ 
                "Cyravan, OrdenEnPantalla = @OrdenEnPantalla, Color = @Color, Inactivo = @Inactiv"& _ 
                "o WHERE IdGrupo = @Original_IdGrupo"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me.AgregaParametros(Me._adapter.UpdateCommand)
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IdGrupo", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IdGrupo", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub

        Private Sub AgregaParametros(ByVal comando As Global.System.Data.SqlClient.SqlCommand)
            comando.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ABO", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ABO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            comando.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NombreGrupo", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NombreGrupo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            comando.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DescripcionGrupo", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DescripcionGrupo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            comando.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ImagenGrupo", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ImagenGrupo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            comando.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CodigoGrupoCyravan", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CodigoGrupoCyravan", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            comando.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OrdenEnPantalla", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OrdenEnPantalla", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            comando.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Color", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Color", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            comando.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Inactivo", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Inactivo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub

        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = Global.System.Configuration.ConfigurationManager.ConnectionStrings("CyravanConnectionString").ConnectionString
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(2) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT IdGrupo, ABO, NombreGrupo, DescripcionGrupo, ImagenGrupo, CodigoGrupoCyrav"& _ 
                "an, OrdenEnPantalla, Color, Inactivo FROM MD_Grupos"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(1).Connection = Me.Connection
            Me._commandCollection(1).CommandText = "SELECT IdGrupo, ABO, NombreGrupo, DescripcionGrupo, ImagenGrupo, CodigoGrupoCyrav"& _ 
                "an, OrdenEnPantalla, Color, Inactivo FROM MD_Grupos WHERE IdGrupo = @IdGrupo"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IdGrupo", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "IdGrupo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(2).Connection = Me.Connection
            Me._commandCollection(2).CommandText = "UPDATE MD_Grupos SET NombreGrupo = G.NomGrupo, ABO = G.Familia, OrdenEnPantalla ="& _ 
                " G.OrdenEnPantalla, Color = G.Color FROM GrupoProductos G WHERE MD_Grupos.Codigo"& _ 
                "GrupoCyravan = G.CodigoGrupo"
            Me._commandCollection(2).CommandType = Global.System.Data.CommandType.Text
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As MenuDigital.MD_GruposDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

        Public Overloads Overridable Function FillByUnGrupo(ByVal dataTable As MenuDigital.MD_GruposDataTable, ByVal IdGrupo As Integer) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(IdGrupo,Integer)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

        Private Sub PonValores(ByVal comando As Global.System.Data.SqlClient.SqlCommand, ByVal ABO As String, ByVal NombreGrupo As String, ByVal DescripcionGrupo As String, ByVal ImagenGrupo As String, ByVal CodigoGrupoCyravan As String, ByVal OrdenEnPantalla As Integer, ByVal Color As String, ByVal Inactivo As Global.System.Nullable(Of Boolean))
            If (ABO Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ABO")
            Else
                comando.Parameters(0).Value = CType(ABO,String)
            End If
            If (NombreGrupo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("NombreGrupo")
            Else
                comando.Parameters(1).Value = CType(NombreGrupo,String)
            End If
            If (DescripcionGrupo Is Nothing) Then
                comando.Parameters(2).Value = Global.System.DBNull.Value
            Else
                comando.Parameters(2).Value = CType(DescripcionGrupo,String)
            End If
            If (ImagenGrupo Is Nothing) Then
                comando.Parameters(3).Value = Global.System.DBNull.Value
            Else
                comando.Parameters(3).Value = CType(ImagenGrupo,String)
            End If
            If (CodigoGrupoCyravan Is Nothing) Then
                comando.Parameters(4).Value = Global.System.DBNull.Value
            Else
                comando.Parameters(4).Value = CType(CodigoGrupoCyravan,String)
            End If
            comando.Parameters(5).Value = CType(OrdenEnPantalla,Integer)
            If (Color Is Nothing) Then
                comando.Parameters(6).Value = Global.System.DBNull.Value
            Else
                comando.Parameters(6).Value = CType(Color,String)
            End If
            If (Inactivo.HasValue = true) Then
                comando.Parameters(7).Value = CType(Inactivo.Value,Boolean)
            Else
                comando.Parameters(7).Value = Global.System.DBNull.Value
            End If
        End Sub

        Private Function Ejecuta(ByVal comando As Global.System.Data.SqlClient.SqlCommand) As Integer
            Dim previousConnectionState As Global.System.Data.ConnectionState = comando.Connection.State
            If ((comando.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                comando.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = comando.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    comando.Connection.Close
                End If
            End Try
        End Function

        Public Overloads Overridable Function Delete(ByVal Original_IdGrupo As Integer) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_IdGrupo,Integer)
            Return Me.Ejecuta(Me.Adapter.DeleteCommand)
        End Function

        Public Overloads Overridable Function Insert(ByVal ABO As String, ByVal NombreGrupo As String, ByVal DescripcionGrupo As String, ByVal ImagenGrupo As String, ByVal CodigoGrupoCyravan As String, ByVal OrdenEnPantalla As Integer, ByVal Color As String, ByVal Inactivo As Global.System.Nullable(Of Boolean)) As Integer
            Me.PonValores(Me.Adapter.InsertCommand, ABO, NombreGrupo, DescripcionGrupo, ImagenGrupo, CodigoGrupoCyravan, OrdenEnPantalla, Color, Inactivo)
            Return Me.Ejecuta(Me.Adapter.InsertCommand)
        End Function

        Public Overloads Overridable Function Update(ByVal ABO As String, ByVal NombreGrupo As String, ByVal DescripcionGrupo As String, ByVal ImagenGrupo As String, ByVal CodigoGrupoCyravan As String, ByVal OrdenEnPantalla As Integer, ByVal Color As String, ByVal Inactivo As Global.System.Nullable(Of Boolean), ByVal Original_IdGrupo As Integer) As Integer
            Me.PonValores(Me.Adapter.UpdateCommand, ABO, NombreGrupo, DescripcionGrupo, ImagenGrupo, CodigoGrupoCyravan, OrdenEnPantalla, Color, Inactivo)
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Original_IdGrupo,Integer)
            Return Me.Ejecuta(Me.Adapter.UpdateCommand)
        End Function

        Public Overloads Overridable Function UpdateQueryOriginales() As Integer
            Return Me.Ejecuta(Me.CommandCollection(2))
        End Function
    End Class

End Namespace
