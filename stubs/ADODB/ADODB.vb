' Stand-in for COM ADO (ADODB): Connection, Recordset, Command over MySqlConnector, only the members the program uses.
Imports System.Collections.Generic
Imports System.Text
Imports MySqlConnector

Namespace Global.ADODB

    Public Enum DataTypeEnum
        adVarChar = 200
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum CommandTypeEnum
        adCmdText = 1
    End Enum

    Public Enum ExecuteOptionEnum
        adOptionUnspecified = -1
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    ''' <summary>A session on the database. Each statement commits by itself.</summary>
    Public Class Connection
        Private mCn As MySqlConnection

        ''' <summary>Opens the session (a MySqlConnector connection string); hand-quoted SQL keeps backslashes literal.</summary>
        Public Sub Open(connectionString As String)
            ' The client must not escape backslashes in bound values either, matching the session's sql_mode.
            Dim csb As New MySqlConnectionStringBuilder(connectionString)
            csb.NoBackslashEscapes = True
            Dim cn As New MySqlConnection(csb.ConnectionString)
            cn.Open()
            Using cmd As New MySqlCommand("SET SESSION sql_mode='NO_BACKSLASH_ESCAPES'", cn)
                cmd.ExecuteNonQuery()
            End Using
            mCn = cn
        End Sub

        ''' <summary>Runs one statement; rows come back fully read, so several recordsets may stay open.</summary>
        Public Function Execute(CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional Options As Integer = -1) As Recordset
            Dim afetados As Integer
            ' Options is ignored in this stub, whereas ADO acts on it; for example,
            ' adExecuteNoRecords makes ADO return no recordset.
            Execute = Executa(CommandText, Nothing, afetados)
            RecordsAffected = afetados
        End Function

        Public Sub Close()
            If mCn IsNot Nothing Then
                mCn.Close()
                mCn = Nothing
            End If
        End Sub

        Friend Function Executa(texto As String, valores As List(Of Object), ByRef afetados As Integer) As Recordset
            If mCn Is Nothing Then Throw New InvalidOperationException("A conexão não está aberta.")
            Using cmd As New MySqlCommand(texto, mCn)
                If valores IsNot Nothing Then
                    For i As Integer = 0 To valores.Count - 1
                        cmd.Parameters.AddWithValue("@p" & i, valores(i))
                    Next
                End If
                Using rd As MySqlDataReader = cmd.ExecuteReader()
                    Dim rs As New RecordsetClass
                    If rd.FieldCount > 0 Then rs.Carrega(rd)
                    rd.Close()
                    afetados = rd.RecordsAffected
                    Return rs
                End Using
            End Using
        End Function
    End Class

    ''' <summary>Forward-only rows read at Execute time. Unopened (New) or closed, it raises on use.</summary>
    Public Class Recordset
        Private mNomes As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        Private mLinhas As List(Of Object())
        Private mPos As Integer
        Private mFields As Fields

        Friend Sub Carrega(rd As MySqlDataReader)
            For i As Integer = 0 To rd.FieldCount - 1
                ' With SELECT * over joins the first column of a name wins.
                If Not mNomes.ContainsKey(rd.GetName(i)) Then mNomes.Add(rd.GetName(i), i)
            Next
            mLinhas = New List(Of Object())
            Do While rd.Read()
                Dim linha(rd.FieldCount - 1) As Object
                rd.GetValues(linha)
                mLinhas.Add(linha)
            Loop
            mPos = 0
        End Sub

        Private Sub VerificaAberto()
            If mLinhas Is Nothing Then Throw New InvalidOperationException("Operação não permitida com o recordset fechado.")
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                VerificaAberto()
                Return mPos >= mLinhas.Count
            End Get
        End Property

        Public Sub MoveNext()
            VerificaAberto()
            If mPos >= mLinhas.Count Then Throw New InvalidOperationException("O recordset já está no fim (EOF).")
            mPos += 1
        End Sub

        ''' <summary>
        ''' Closing an already closed recordset does nothing here, and the same holds for
        ''' Connection.Close; ADO raises an error when a closed object is closed again.
        ''' </summary>
        Public Sub Close()
            mLinhas = Nothing
        End Sub

        Public ReadOnly Property State As Integer
            Get
                Return If(mLinhas Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                VerificaAberto()
                If mFields Is Nothing Then mFields = New Fields(Me)
                Return mFields
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Field
            Get
                Return Fields(name)
            End Get
        End Property

        Friend Function ValorAtual(indice As Integer) As Object
            VerificaAberto()
            If mPos >= mLinhas.Count Then Throw New InvalidOperationException("Não há registro atual (EOF).")
            Return mLinhas(mPos)(indice)
        End Function

        Friend Function IndiceDe(name As String) As Integer
            Dim i As Integer
            If Not mNomes.TryGetValue(name, i) Then Throw New IndexOutOfRangeException("Campo não encontrado no recordset: " & name)
            Return i
        End Function
    End Class

    Public Class RecordsetClass
        Inherits Recordset
    End Class

    Public Class Fields
        Private mRs As Recordset

        Friend Sub New(rs As Recordset)
            mRs = rs
        End Sub

        ''' <summary>
        ''' This stub finds a field by name only, whereas ADO's Fields collection also accepts a
        ''' numeric index.
        ''' </summary>
        Default Public ReadOnly Property Item(name As String) As Field
            Get
                Return New Field(mRs, mRs.IndiceDe(name))
            End Get
        End Property
    End Class

    ''' <summary>A column of the recordset; Value is the current row's value (DBNull.Value for NULL).</summary>
    Public Class Field
        Private mRs As Recordset
        Private mIndice As Integer

        Friend Sub New(rs As Recordset, indice As Integer)
            mRs = rs
            mIndice = indice
        End Sub

        Public ReadOnly Property Value As Object
            Get
                Return mRs.ValorAtual(mIndice)
            End Get
        End Property
    End Class

    Public Class Parameter
        Public Name As String
        Public Type As DataTypeEnum
        Public Direction As ParameterDirectionEnum
        Public Size As Integer
        Public Value As Object
    End Class

    Public Class Parameters
        Friend Lista As New List(Of Parameter)

        Public Sub Append(p As Parameter)
            Lista.Add(p)
        End Sub
    End Class

    ''' <summary>A statement with positional ? parameters, bound in the order they were appended.</summary>
    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String
        ''' <summary>
        ''' CommandType is stored but never read, so Execute always runs CommandText as SQL text;
        ''' ADO would treat adCmdStoredProc or adCmdTable differently.
        ''' </summary>
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText
        Public ReadOnly Property Parameters As New Parameters

        Public Function CreateParameter(Name As String, Type As DataTypeEnum, Direction As ParameterDirectionEnum, Size As Integer, Value As Object) As Parameter
            Dim p As New Parameter
            p.Name = Name
            p.Type = Type
            p.Direction = Direction
            p.Size = Size
            p.Value = Value
            Return p
        End Function

        Public Function Execute() As Recordset
            If ActiveConnection Is Nothing Then Throw New InvalidOperationException("O comando não tem conexão ativa.")
            ' Each ? outside quotes becomes @p0, @p1, ... in order.
            Dim sb As New StringBuilder
            Dim aspa As Char = Nothing
            Dim n As Integer = 0
            For Each c As Char In CommandText
                If aspa <> Nothing Then
                    If c = aspa Then aspa = Nothing
                    sb.Append(c)
                ElseIf c = "'"c OrElse c = """"c OrElse c = "`"c Then
                    aspa = c
                    sb.Append(c)
                ElseIf c = "?"c Then
                    sb.Append("@p" & n)
                    n += 1
                Else
                    sb.Append(c)
                End If
            Next
            If n <> Parameters.Lista.Count Then Throw New ArgumentException("O comando tem " & n & " marcadores ? e " & Parameters.Lista.Count & " parâmetros.")
            Dim valores As New List(Of Object)
            For Each p In Parameters.Lista
                If p.Value Is Nothing OrElse IsDBNull(p.Value) Then
                    valores.Add(DBNull.Value)
                Else
                    ' Every value is sent as its CStr text, so the parameter's Type and Size are
                    ' ignored; ADO binds each value as its declared type.
                    valores.Add(CStr(p.Value))
                End If
            Next
            Dim afetados As Integer
            Return ActiveConnection.Executa(sb.ToString(), valores, afetados)
        End Function
    End Class

End Namespace
