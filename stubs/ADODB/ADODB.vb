' Stand-in for the COM library "Microsoft ActiveX Data Objects" (ADODB), which Mono has not got.
' Only the members CDMS calls; it hands each call on to the OleDb stand-in (stubs/OleDb).
Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
        adLockBatchOptimistic = 4
    End Enum

    Public Class Connection
        Friend Con As System.Data.OleDb.OleDbConnection

        ''' <summary>
        ''' UserID, Password and Options are ignored here, unlike ADO.
        ''' </summary>
        Public Sub Open(Optional ByVal ConnectionString As String = "", Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1)
            Con = New System.Data.OleDb.OleDbConnection(ConnectionString)
            Con.Open()
        End Sub

        ''' <summary>
        ''' Gives Nothing here, unlike ADO, which returns a Recordset.
        ''' </summary>
        Public Function Execute(ByVal CommandText As String) As Recordset
            Dim cmd As New System.Data.OleDb.OleDbCommand(CommandText, Con)
            cmd.ExecuteNonQuery()
            Return Nothing
        End Function

        Public Sub Close()
            If Con IsNot Nothing Then Con.Close()
        End Sub
    End Class

    Public Class Field
        Private ReadOnly mValue As Object
        Friend Sub New(ByVal value As Object)
            mValue = value
        End Sub
        Public ReadOnly Property Value() As Object
            Get
                Return mValue
            End Get
        End Property
    End Class

    Public Class Fields
        Private ReadOnly mRow As System.Data.DataRow
        Friend Sub New(ByVal row As System.Data.DataRow)
            mRow = row
        End Sub
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return New Field(mRow(Index))
            End Get
        End Property
    End Class

    Public Class Recordset
        Private mTable As System.Data.DataTable
        Private mPos As Integer

        ''' <summary>
        ''' CursorType, LockType and Options are ignored, and ActiveConnection must be a Connection,
        ''' not a connection string as ADO also allows.
        ''' </summary>
        Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Object, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional ByVal Options As Integer = -1)
            mTable = New System.Data.DataTable
            Dim adp As New System.Data.OleDb.OleDbDataAdapter(CStr(Source), CType(ActiveConnection, Connection).Con)
            adp.Fill(mTable)
            mPos = 0
        End Sub

        Public ReadOnly Property EOF() As Boolean
            Get
                Return mTable Is Nothing OrElse mPos >= mTable.Rows.Count
            End Get
        End Property

        Public ReadOnly Property Fields() As Fields
            Get
                Return New Fields(mTable.Rows(mPos))
            End Get
        End Property

        Public Sub Close()
            mTable = Nothing
        End Sub
    End Class

End Namespace
