' Splits fixed-width text lines into the shared tmpData array, with one method per line layout.
' Each method checks the exact line length, then copies substrings at fixed positions into
' numbered slots. The result is inverted: True means the line was rejected or failed, and False
' means tmpData holds its fields. Callers must read tmpData after a False result, before the next
' successful call overwrites it.
Partial Public Class frmImportWingSpan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slot 2 is not written here, so it does not hold a field of this line.
    ''' </summary>
    Public Function Convert_SCHEDASSIGN(ByVal txtStr As String) As Boolean
        ' Only 50-character lines are parsed, and the last field ends at column 42, so the final 8
        ' characters are ignored.
        If txtStr.Length <> 50 Then Return True
        Try
            ' Slot 0 spans columns 0 to 22, so it covers both the id in slot 1 and the date in
            ' slot 3.
            tmpData(0) = txtStr.Substring(0, 23)    'WORKERNO
            tmpData(1) = txtStr.Substring(0, 15)
            tmpData(1) = tmpData(1).Trim
            tmpData(3) = txtStr.Substring(15, 8)    'DATEINS
            tmpData(4) = txtStr.Substring(23, 5)    'SHIFTCODE
            tmpData(5) = txtStr.Substring(28, 3)    'CHANGEDATE
            tmpData(6) = txtStr.Substring(31, 3)    'OFFDAY
            tmpData(7) = txtStr.Substring(34, 8)    'FORCED_DATE
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function
    Public Function Convert_Worksched(ByVal txtStr As String) As Boolean
        ' The last field ends at column 147, so the final 3 characters are not read.
        If txtStr.Length <> 150 Then Return True
        Try
            tmpData(0) = txtStr.Substring(0, 23)    'WORKERNO
            tmpData(1) = txtStr.Substring(0, 10)    'COMPANY_CODE
            ' Slot 2 is slot 1 followed by slot 3: for a line starting "ABCDEFGHIJ12345", slot 1
            ' is "ABCDEFGHIJ", slot 3 is "12345" and slot 2 is all 15 characters.
            tmpData(2) = txtStr.Substring(0, 15)    'EMPLOYEE_ID
            tmpData(3) = txtStr.Substring(10, 5)    'TYPEDAYS_CODE 
            tmpData(4) = txtStr.Substring(15, 8)    'DATEFROM
            tmpData(5) = txtStr.Substring(23, 8)    'DATETO
            tmpData(6) = txtStr.Substring(31, 5)    'IN_OUT
            tmpData(7) = txtStr.Substring(36, 1)    'STT
            tmpData(8) = txtStr.Substring(37, 5)    'SHIFT_CODE
            ' From here the line is made of 15-character groups, each a 3-character field followed
            ' by two 6-character fields.
            tmpData(9) = txtStr.Substring(42, 3)    'MAUTOIN
            tmpData(10) = txtStr.Substring(45, 6)   'GVANDEM1
            tmpData(11) = txtStr.Substring(51, 6)   'GVANRA1
            tmpData(12) = txtStr.Substring(57, 3)   'MAUTOOUT
            tmpData(13) = txtStr.Substring(60, 6)   'GRAVAO1
            tmpData(14) = txtStr.Substring(66, 6)   'GRARA1 
            tmpData(15) = txtStr.Substring(72, 3)   'MAUTOIN2
            tmpData(16) = txtStr.Substring(75, 6)   'GVANDEM2
            tmpData(17) = txtStr.Substring(81, 6)   'GVANRA2
            tmpData(18) = txtStr.Substring(87, 3)   'MAUTOOUT2
            tmpData(19) = txtStr.Substring(90, 6)   'GRAVAO2
            tmpData(20) = txtStr.Substring(96, 6)   'GRARA2
            tmpData(21) = txtStr.Substring(102, 3)  'MAUTOIN3
            tmpData(22) = txtStr.Substring(105, 6)  'GVANDEM3
            tmpData(23) = txtStr.Substring(111, 6)  'GVANRA3
            tmpData(24) = txtStr.Substring(117, 3)  'MAUTOOUT3
            tmpData(25) = txtStr.Substring(120, 6)  'GRAVAO3
            tmpData(26) = txtStr.Substring(126, 6)  'GRARA3
            tmpData(27) = txtStr.Substring(132, 3)  'MAUTOIN4
            tmpData(28) = txtStr.Substring(135, 6)  'GVANDEM4
            tmpData(29) = txtStr.Substring(141, 6)  'GVANRA4
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function
End Class
