''' <summary>
''' Writes an amount of money in Thai words, as printed on documents: baht, then satang, or "ถ้วน"
''' when there are no satang.
''' </summary>
Public Class CMoney
    Private Shared ReadOnly Digits() As String = {"", "หนึ่ง", "สอง", "สาม", "สี่", "ห้า", "หก", "เจ็ด", "แปด", "เก้า"}
    Private Shared ReadOnly Places() As String = {"", "สิบ", "ร้อย", "พัน", "หมื่น", "แสน"}

    Public Function ReadBaht(ByVal Amount As Double) As String
        Dim Negative As Boolean = Amount < 0
        Dim Satang As Long = CLng(Math.Round(Math.Abs(Amount) * 100, MidpointRounding.AwayFromZero))
        Dim Baht As Long = Satang \ 100
        Satang = Satang Mod 100
        Dim Text As String = ""
        If Baht > 0 Then Text = ReadNumber(Baht) & "บาท"
        If Satang > 0 Then
            Text &= ReadNumber(Satang) & "สตางค์"
        ElseIf Baht > 0 Then
            Text &= "ถ้วน"
        Else
            Text = "ศูนย์บาทถ้วน"
        End If
        If Negative Then Text = "ลบ" & Text
        Return Text
    End Function

    ''' <summary>
    ''' Reads a whole number in groups of six digits joined by "ล้าน". A one in the units place after
    ''' other digits reads "เอ็ด", a two in the tens place reads "ยี่", and a one there reads only "สิบ".
    ''' </summary>
    Private Function ReadNumber(ByVal Number As Long) As String
        If Number >= 1000000 Then
            Return ReadNumber(Number \ 1000000) & "ล้าน" & ReadNumber(Number Mod 1000000)
        End If
        Dim S As String = Number.ToString()
        Dim Text As String = ""
        For i As Integer = 0 To S.Length - 1
            Dim D As Integer = AscW(S(i)) - AscW("0"c)
            Dim Place As Integer = S.Length - 1 - i
            If D = 0 Then Continue For
            If Place = 1 AndAlso D = 1 Then
                Text &= "สิบ"
            ElseIf Place = 1 AndAlso D = 2 Then
                Text &= "ยี่สิบ"
            ElseIf Place = 0 AndAlso D = 1 AndAlso S.Length > 1 Then
                Text &= "เอ็ด"
            Else
                Text &= Digits(D) & Places(Place)
            End If
        Next
        Return Text
    End Function
End Class
