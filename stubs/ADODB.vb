' Stand-in for Microsoft ADO (ADODB), built on System.Data.Odbc: Connection, Recordset, Fields,
' Field, Command, Parameters, Parameter and the enums the program uses. A Recordset is read fully
' into memory when the statement runs (forward reading only); NULL comes back as DBNull.Value.
' ODBC errors are not caught: the OdbcException (message = the ODBC error text) reaches the caller.
Imports System.Data.Odbc

Namespace ADODB

    Public Enum CursorLocationEnum
        adUseServer = 2
        adUseClient = 3
    End Enum

    Public Enum CursorTypeEnum
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum CommandTypeEnum
        adCmdText = 1
    End Enum

    Public Enum ExecuteOptionEnum
        adOptionUnspecified = -1
        adExecuteNoRecords = 128
    End Enum

    Public Enum DataTypeEnum
        adInteger = 3
        adDouble = 5
        adDate = 7
        adVarChar = 200
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class Connection
        Private mCnx As OdbcConnection
        Private mConnectionString As String = ""

        Public Property ConnectionString As String
            Get
                Return mConnectionString
            End Get
            Set(value As String)
                mConnectionString = If(value, "")
            End Set
        End Property

        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
        Public Property ConnectionTimeout As Integer = 15
        ' Seconds a statement may run; 0 = no limit.
        Public Property CommandTimeout As Integer = 0

        ' The open ODBC connection, for code that runs parameterised SQL of its own.
        Public ReadOnly Property OdbcConnection As OdbcConnection
            Get
                Return mCnx
            End Get
        End Property

        Public ReadOnly Property State As Integer
            Get
                If mCnx IsNot Nothing AndAlso mCnx.State = ConnectionState.Open Then
                    Return ObjectStateEnum.adStateOpen
                End If
                Return ObjectStateEnum.adStateClosed
            End Get
        End Property

        Public Sub Open(Optional ConnectionString As String = "")
            If ConnectionString <> "" Then mConnectionString = ConnectionString
            If mCnx IsNot Nothing Then mCnx.Dispose()
            mCnx = New OdbcConnection(mConnectionString)
            Try
                mCnx.ConnectionTimeout = ConnectionTimeout
            Catch ex As Exception
                ' Some drivers do not take a login timeout; the default stays.
            End Try
            mCnx.Open()
        End Sub

        ''' <summary>
        ''' Closing a connection that is not open does nothing in this stub, whereas ADO raises an
        ''' error.
        ''' </summary>
        Public Sub Close()
            If mCnx IsNot Nothing Then
                mCnx.Close()
                mCnx.Dispose()
                mCnx = Nothing
            End If
        End Sub

        ''' <summary>
        ''' Options is ignored here, so adExecuteNoRecords still reads any returned rows into the
        ''' Recordset, whereas ADO discards them.
        ''' </summary>
        Public Function Execute(CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional Options As Integer = -1) As Recordset
            Using cmd As OdbcCommand = NewCommand(CommandText)
                Dim affected As Integer
                Dim rs As Recordset = Recordset.Read(cmd, affected)
                RecordsAffected = affected
                Return rs
            End Using
        End Function

        Friend Function NewCommand(CommandText As String) As OdbcCommand
            If mCnx Is Nothing OrElse mCnx.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("A conexão com o banco de dados não está aberta.")
            End If
            Dim cmd As New OdbcCommand(CommandText, mCnx)
            ' CommandTimeout starts at 0 in this stub, so statements have no time limit unless it
            ' is set; ADO's Connection.CommandTimeout starts at 30 seconds.
            cmd.CommandTimeout = CommandTimeout
            Return cmd
        End Function
    End Class

    Public Class ConnectionClass
        Inherits Connection
    End Class

    Public Class Field
        Private ReadOnly mName As String
        Private ReadOnly mValue As Object

        Friend Sub New(name As String, value As Object)
            mName = name
            mValue = value
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return mName
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                Return mValue
            End Get
        End Property
    End Class

    Public Class Fields
        Private ReadOnly mRs As Recordset

        Friend Sub New(rs As Recordset)
            mRs = rs
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mRs.ColumnNames.Count
            End Get
        End Property

        ' By position (0-based) or by column name (case-insensitive).
        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Dim i As Integer
                If TypeOf Index Is String Then
                    i = mRs.ColumnNames.FindIndex(Function(n) String.Equals(n, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If i < 0 Then Throw New IndexOutOfRangeException("Campo não encontrado: " & CStr(Index))
                Else
                    i = CInt(Index)
                    If i < 0 OrElse i >= mRs.ColumnNames.Count Then Throw New IndexOutOfRangeException("Campo não encontrado: " & i)
                End If
                If mRs.EOF Then Throw New InvalidOperationException("Não há registro corrente (EOF).")
                Return New Field(mRs.ColumnNames(i), mRs.CurrentRow(i))
            End Get
        End Property
    End Class

    Public Class Recordset
        Friend ColumnNames As New List(Of String)
        Private ReadOnly mRows As New List(Of Object())
        Private mPos As Integer
        Private mOpen As Boolean

        Friend Shared Function Read(cmd As OdbcCommand, ByRef affected As Integer) As Recordset
            Dim rs As New Recordset()
            Using rd As OdbcDataReader = cmd.ExecuteReader()
                For i As Integer = 0 To rd.FieldCount - 1
                    rs.ColumnNames.Add(rd.GetName(i))
                Next
                If rd.FieldCount > 0 Then
                    While rd.Read()
                        Dim row(rd.FieldCount - 1) As Object
                        rd.GetValues(row)
                        rs.mRows.Add(row)
                    End While
                End If
                affected = rd.RecordsAffected
            End Using
            ' The Recordset is marked open even when the statement returns no rows, whereas ADO
            ' returns a closed Recordset in that case, so State checks after an INSERT or UPDATE
            ' behave differently here.
            rs.mOpen = True
            Return rs
        End Function

        Friend ReadOnly Property CurrentRow As Object()
            Get
                Return mRows(mPos)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return mPos >= mRows.Count
            End Get
        End Property

        Public ReadOnly Property State As Integer
            Get
                Return If(mOpen, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("Fim do conjunto de registros (EOF).")
            mPos += 1
        End Sub

        ''' <summary>
        ''' Closing a Recordset that is already closed just empties it again, whereas ADO raises an
        ''' error.
        ''' </summary>
        Public Sub Close()
            mRows.Clear()
            mPos = 0
            mOpen = False
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property
    End Class

    Public Class Parameter
        Public Property Name As String = ""
        Public Property Type As DataTypeEnum = DataTypeEnum.adVarChar
        Public Property Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput
        Public Property Size As Integer
        Public Property Value As Object = DBNull.Value
    End Class

    Public Class Parameters
        Friend ReadOnly Items As New List(Of Parameter)

        Public Sub Append(Obj As Parameter)
            Items.Add(Obj)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Parameter
            Get
                Return Items(Index)
            End Get
        End Property
    End Class

    ' A statement whose '?' marks take the appended parameters in order.
    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText
        Public ReadOnly Property Parameters As New Parameters

        Public Function CreateParameter(Optional Name As String = "", Optional Type As DataTypeEnum = DataTypeEnum.adVarChar, Optional Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional Size As Integer = 0, Optional Value As Object = Nothing) As Parameter
            Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = If(Value, DBNull.Value)}
        End Function

        ''' <summary>
        ''' The Parameters argument is ignored and only the appended Parameters collection is used;
        ''' in ADO, values passed in that argument replace those in the collection. Options is
        ''' ignored as well.
        ''' </summary>
        Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing, Optional ByRef Parameters As Object = Nothing, Optional Options As Integer = -1) As Recordset
            If ActiveConnection Is Nothing Then Throw New InvalidOperationException("Comando sem conexão ativa.")
            Using cmd As OdbcCommand = ActiveConnection.NewCommand(CommandText)
                For Each p As Parameter In Me.Parameters.Items
                    Dim op As OdbcParameter = cmd.Parameters.Add(p.Name, OdbcTypeOf(p.Type))
                    If p.Size > 0 Then op.Size = p.Size
                    op.Value = If(p.Value, DBNull.Value)
                Next
                Dim affected As Integer
                Dim rs As Recordset = Recordset.Read(cmd, affected)
                RecordsAffected = affected
                Return rs
            End Using
        End Function

        Private Shared Function OdbcTypeOf(t As DataTypeEnum) As OdbcType
            Select Case t
                Case DataTypeEnum.adInteger : Return OdbcType.Int
                Case DataTypeEnum.adDouble : Return OdbcType.Double
                Case DataTypeEnum.adDate : Return OdbcType.DateTime
                Case Else : Return OdbcType.VarChar
            End Select
        End Function
    End Class

End Namespace
