Namespace MenuDigitalTableAdapters

    Public Class MD_PromocionesTableAdapter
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
            tableMapping.DataSetTable = "MD_Promociones"
            tableMapping.ColumnMappings.Add("IdPromocion", "IdPromocion")
            tableMapping.ColumnMappings.Add("NombrePromocion", "NombrePromocion")
            tableMapping.ColumnMappings.Add("DescripcionPromocion", "DescripcionPromocion")
            tableMapping.ColumnMappings.Add("ImagenPromocion", "ImagenPromocion")
            tableMapping.ColumnMappings.Add("AccionPromocion", "AccionPromocion")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM MD_Promociones WHERE IdPromocion = @Original_IdPromocion"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IdPromocion", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IdPromocion", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO MD_Promociones (NombrePromocion, DescripcionPromocion, ImagenPromocio"& _ 
                "n, AccionPromocion) VALUES (@NombrePromocion, @DescripcionPromocion, @ImagenProm"& _ 
                "ocion, @AccionPromocion)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me.AgregaParametros(Me._adapter.InsertCommand)
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE MD_Promociones SET NombrePromocion = @NombrePromocion, DescripcionPromocio"& _ 
                "n = @DescripcionPromocion, ImagenPromocion = @ImagenPromocion, AccionPromocion ="& _ 
                " @AccionPromocion WHERE IdPromocion = @Original_IdPromocion"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me.AgregaParametros(Me._adapter.UpdateCommand)
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IdPromocion", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IdPromocion", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub

        Private Sub AgregaParametros(ByVal comando As Global.System.Data.SqlClient.SqlCommand)
            comando.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NombrePromocion", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NombrePromocion", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            comando.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DescripcionPromocion", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DescripcionPromocion", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            comando.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ImagenPromocion", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ImagenPromocion", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            comando.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AccionPromocion", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AccionPromocion", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub

        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = Global.System.Configuration.ConfigurationManager.ConnectionStrings("CyravanConnectionString").ConnectionString
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(1) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT IdPromocion, NombrePromocion, DescripcionPromocion, ImagenPromocion, Accio"& _ 
                "nPromocion FROM MD_Promociones"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(1).Connection = Me.Connection
            Me._commandCollection(1).CommandText = "SELECT IdPromocion, NombrePromocion, DescripcionPromocion, ImagenPromocion, Accio"& _ 
                "nPromocion FROM MD_Promociones WHERE IdPromocion = @IdPromocion"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IdPromocion", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "IdPromocion", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As MenuDigital.MD_PromocionesDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

        Public Overloads Overridable Function FillByUnaPromocion(ByVal dataTable As MenuDigital.MD_PromocionesDataTable, ByVal IdPromocion As Integer) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(IdPromocion,Integer)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

        Private Sub PonValores(ByVal comando As Global.System.Data.SqlClient.SqlCommand, ByVal NombrePromocion As String, ByVal DescripcionPromocion As String, ByVal ImagenPromocion As String, ByVal AccionPromocion As String)
            If (NombrePromocion Is Nothing) Then
                Throw New Global.System.ArgumentNullException("NombrePromocion")
            Else
                comando.Parameters(0).Value = CType(NombrePromocion,String)
            End If
            If (DescripcionPromocion Is Nothing) Then
                comando.Parameters(1).Value = Global.System.DBNull.Value
            Else
                comando.Parameters(1).Value = CType(DescripcionPromocion,String)
            End If
            If (ImagenPromocion Is Nothing) Then
                comando.Parameters(2).Value = Global.System.DBNull.Value
            Else
                comando.Parameters(2).Value = CType(ImagenPromocion,String)
            End If
            If (AccionPromocion Is Nothing) Then
                comando.Parameters(3).Value = Global.System.DBNull.Value
            Else
                comando.Parameters(3).Value = CType(AccionPromocion,String)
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

        Public Overloads Overridable Function Delete(ByVal Original_IdPromocion As Integer) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_IdPromocion,Integer)
            Return Me.Ejecuta(Me.Adapter.DeleteCommand)
        End Function

        Public Overloads Overridable Function Insert(ByVal NombrePromocion As String, ByVal DescripcionPromocion As String, ByVal ImagenPromocion As String, ByVal AccionPromocion As String) As Integer
            Me.PonValores(Me.Adapter.InsertCommand, NombrePromocion, DescripcionPromocion, ImagenPromocion, AccionPromocion)
            Return Me.Ejecuta(Me.Adapter.InsertCommand)
        End Function

        Public Overloads Overridable Function Update(ByVal NombrePromocion As String, ByVal DescripcionPromocion As String, ByVal ImagenPromocion As String, ByVal AccionPromocion As String, ByVal Original_IdPromocion As Integer) As Integer
            Me.PonValores(Me.Adapter.UpdateCommand, NombrePromocion, DescripcionPromocion, ImagenPromocion, AccionPromocion)
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(Original_IdPromocion,Integer)
            Return Me.Ejecuta(Me.Adapter.UpdateCommand)
        End Function
    End Class

End Namespace
