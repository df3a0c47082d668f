Imports System.Text.RegularExpressions

''' <summary>
''' Settings screens that edit one company row (TAM_SETUPCompany and the like) match their boxes to
''' the row's columns by name: a box named like a column, with or without a leading type prefix
''' (txt, txt_, ck, ckb_, chk, rdo_, msk), shows and saves that column. Columns whose box has
''' another name are given explicitly.
''' </summary>
Module ModulSetupCompany

    Private ReadOnly Prefix As New Regex("^(txt_?|ckb_|chk|rdo_|msk)", RegexOptions.IgnoreCase)

    ''' <summary>
    ''' Column name to box for every column of Cols that has a box under Root; Fixed entries win.
    ''' </summary>
    Public Function MatchControls(ByVal Root As Control, ByVal Cols As DataColumnCollection, ByVal Fixed As Dictionary(Of String, Control)) As Dictionary(Of String, Control)
        Dim map As New Dictionary(Of String, Control)(StringComparer.OrdinalIgnoreCase)
        For Each kv As KeyValuePair(Of String, Control) In Fixed
            If Cols.Contains(kv.Key) Then map(kv.Key) = kv.Value
        Next
        Dim Pending As New List(Of Control)
        Pending.AddRange(Root.Controls.Cast(Of Control))
        Do While Pending.Count > 0
            Dim c As Control = Pending(0)
            Pending.RemoveAt(0)
            Pending.AddRange(c.Controls.Cast(Of Control))
            If c.Name = "" OrElse map.ContainsValue(c) Then Continue Do
            For Each n As String In {c.Name, Prefix.Replace(c.Name, "")}
                If n <> "" AndAlso Cols.Contains(n) AndAlso Not map.ContainsKey(n) Then
                    map(n) = c
                    Exit For
                End If
            Next
        Loop
        Return map
    End Function

    ''' <summary>
    ''' Puts each mapped column of dr into its box; a value the box cannot take leaves it as is.
    ''' </summary>
    Public Sub ShowRow(ByVal Map As Dictionary(Of String, Control), ByVal dr As DataRow)
        For Each kv As KeyValuePair(Of String, Control) In Map
            Dim v As Object = dr(kv.Key)
            Try
                If TypeOf kv.Value Is CheckBox Then
                    CType(kv.Value, CheckBox).Checked = Not IsDBNull(v) AndAlso CBool(v)
                ElseIf TypeOf kv.Value Is RadioButton Then
                    CType(kv.Value, RadioButton).Checked = Not IsDBNull(v) AndAlso CBool(v)
                ElseIf TypeOf kv.Value Is NumericUpDown Then
                    CType(kv.Value, NumericUpDown).Value = Val(v & "")
                ElseIf TypeOf kv.Value Is Janus.Windows.CalendarCombo.CalendarCombo Then
                    If Not IsDBNull(v) Then CType(kv.Value, Janus.Windows.CalendarCombo.CalendarCombo).Value = CDate(v)
                ElseIf TypeOf kv.Value Is Janus.Windows.GridEX.EditControls.MultiColumnCombo Then
                    CType(kv.Value, Janus.Windows.GridEX.EditControls.MultiColumnCombo).Value = v
                Else
                    kv.Value.Text = v & ""
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub

    Public Function ControlValue(ByVal c As Control) As Object
        If TypeOf c Is CheckBox Then Return CType(c, CheckBox).Checked
        If TypeOf c Is RadioButton Then Return CType(c, RadioButton).Checked
        If TypeOf c Is NumericUpDown Then Return CType(c, NumericUpDown).Value
        If TypeOf c Is Janus.Windows.CalendarCombo.CalendarCombo Then Return CType(c, Janus.Windows.CalendarCombo.CalendarCombo).Value
        If TypeOf c Is Janus.Windows.GridEX.EditControls.MultiColumnCombo Then Return CType(c, Janus.Windows.GridEX.EditControls.MultiColumnCombo).Value
        Return c.Text
    End Function

    ''' <summary>
    ''' Writes the boxes of Cols back into Table, in the row whose ID_Company is IDCompany, or in
    ''' every row when IDCompany is Nothing.
    ''' </summary>
    Public Sub SaveRow(ByVal Table As String, ByVal Map As Dictionary(Of String, Control), ByVal Cols As IEnumerable(Of String), ByVal IDCompany As Object)
        Dim Values As New Dictionary(Of String, Object)
        For Each n As String In Cols.Where(Function(c) Map.ContainsKey(c))
            Values(n) = ControlValue(Map(n))
        Next
        SaveValues(Table, Values, IDCompany)
    End Sub

    ''' <summary>
    ''' Writes the column values into Table, as SaveRow does with the boxes' values.
    ''' </summary>
    Public Sub SaveValues(ByVal Table As String, ByVal Values As Dictionary(Of String, Object), ByVal IDCompany As Object)
        Dim names As List(Of String) = Values.Keys.ToList()
        If names.Count = 0 Then Exit Sub
        Dim ex As New connExecute("")
        Dim sets As New List(Of String)
        For i As Integer = 0 To names.Count - 1
            sets.Add(names(i) & "=@p" & (i + 1))
        Next
        ex.sqlStr = "Update " & Table & " set " & String.Join(",", sets.ToArray()) & If(IDCompany Is Nothing, "", " Where ID_Company=@p" & (names.Count + 1))
        ex.cmdConnection()
        For i As Integer = 0 To names.Count - 1
            ex.parameter("@p" & (i + 1), Values(names(i)))
        Next
        If IDCompany IsNot Nothing Then ex.parameter("@p" & (names.Count + 1), IDCompany)
        ex.ExecuteNonQuery()
    End Sub

End Module
