' Stand-in for Microsoft SQL Server: what one statement gives back (rows, a row count or an error).
Public Enum ColKind
    Int
    Bit
    Float
    [Decimal]
    DateTime
    [Date]
    NVarChar
    NText
    VarBinary
    Image
End Enum

Public Class Column
    Public Name As String
    Public Kind As ColKind = ColKind.NVarChar
    Public Size As Integer = 8000
    Public Precision As Integer = 18
    Public Scale As Integer
    Public Table As String = ""
    Public BaseColumn As String = ""
    Public Key As Boolean
    Public Identity As Boolean
    Public Nullable As Boolean = True
    Public Hidden As Boolean
    ' a computed number: sums of decimals lose the binary noise of SQLite's doubles
    Public Computed As Boolean

    ''' <summary>Sets the TDS type from a SQL Server type name as kept in the SQLite column declaration.</summary>
    Public Function SetType(decl As String) As Boolean
        Dim m = Regex.Match(decl.ToLowerInvariant().Replace(" real", "").Replace(" ", ""), "^([a-z0-9_]+)(\((-?\d+|max)(,(\d+))?\))?")
        If Not m.Success Then Return False
        Dim n = If(m.Groups(3).Value = "max", -1, If(m.Groups(3).Success, CInt(m.Groups(3).Value), 0))
        Select Case m.Groups(1).Value
            Case "int", "integer" : Kind = ColKind.Int : Size = 4
            Case "bigint" : Kind = ColKind.Int : Size = 8
            Case "smallint" : Kind = ColKind.Int : Size = 2
            Case "tinyint" : Kind = ColKind.Int : Size = 1
            Case "bit" : Kind = ColKind.Bit
            Case "float", "real", "double" : Kind = ColKind.Float
            Case "numeric", "decimal"
                Kind = ColKind.Decimal : Precision = If(n > 0, n, 18) : Scale = If(m.Groups(5).Success, CInt(m.Groups(5).Value), 0)
            Case "money" : Kind = ColKind.Decimal : Precision = 19 : Scale = 4
            Case "smallmoney" : Kind = ColKind.Decimal : Precision = 10 : Scale = 4
            Case "datetime", "smalldatetime", "datetime2", "datetimeoffset" : Kind = ColKind.DateTime
            Case "date" : Kind = ColKind.Date
            Case "char", "varchar", "nchar", "nvarchar", "sysname", "time", "uniqueidentifier"
                If n < 0 OrElse n > 4000 Then Kind = ColKind.NText Else Kind = ColKind.NVarChar : Size = If(n = 0, 8000, n * 2)
            Case "text", "ntext", "xml" : Kind = ColKind.NText
            Case "binary", "varbinary", "timestamp", "rowversion"
                If n < 0 Then Kind = ColKind.Image Else Kind = ColKind.VarBinary : Size = If(n = 0, 8000, n)
            Case "image", "blob" : Kind = ColKind.Image
            Case Else : Return False
        End Select
        Return True
    End Function

    ''' <summary>For computed columns: the type from the values SQLite gave back.</summary>
    Public Sub Infer(rows As List(Of Object()), index As Integer)
        Dim seen = False, allInt = True, allNum = True, allDate = True, anyBlob = False, maxLen = 0
        For Each r In rows
            Dim v = r(index)
            If Values.IsNull(v) Then Continue For
            seen = True
            If TypeOf v Is Byte() Then anyBlob = True
            If Not TypeOf v Is Long Then allInt = False
            If Not (TypeOf v Is Long OrElse TypeOf v Is Double) Then allNum = False
            Dim d As DateTime
            If Not (TypeOf v Is String AndAlso CStr(v).Length >= 19 AndAlso Values.TryDate(CStr(v), d)) Then allDate = False
            If TypeOf v Is String Then maxLen = Math.Max(maxLen, CStr(v).Length)
        Next
        If Not seen Then
            Kind = ColKind.Int : Size = 4
        ElseIf anyBlob Then
            Kind = ColKind.Image
        ElseIf allInt Then
            Kind = ColKind.Int
            Size = If(rows.All(Function(r) Values.IsNull(r(index)) OrElse Math.Abs(CLng(r(index))) <= Integer.MaxValue), 4, 8)
        ElseIf allNum Then
            Kind = ColKind.Float : Computed = True
        ElseIf allDate Then
            Kind = ColKind.DateTime
        ElseIf maxLen > 4000 Then
            Kind = ColKind.NText
        Else
            Kind = ColKind.NVarChar : Size = 8000
        End If
    End Sub
End Class

Public Class ResultSet
    Public Columns As New List(Of Column)
    Public Rows As New List(Of Object())
    Public Browse As Boolean
End Class

Public Class StatementDone
    Public Count As Long = -1
End Class

Public Class StatementError
    Public Number As Integer = 50000
    Public Message As String
End Class
