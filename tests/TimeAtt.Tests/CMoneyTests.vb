''' <summary>
''' Amounts written in Thai words as the export files print them beside the salary.
''' </summary>
Public Class CMoneyTests
    <Theory>
    <InlineData(21, "ยี่สิบเอ็ดบาทถ้วน")>
    <InlineData(10, "สิบบาทถ้วน")>
    <InlineData(101, "หนึ่งร้อยเอ็ดบาทถ้วน")>
    <InlineData(1234567.25, "หนึ่งล้านสองแสนสามหมื่นสี่พันห้าร้อยหกสิบเจ็ดบาทยี่สิบห้าสตางค์")>
    <InlineData(0.5, "ห้าสิบสตางค์")>
    <InlineData(0, "ศูนย์บาทถ้วน")>
    Public Sub ReadBahtWritesTheAmountInWords(ByVal Amount As Double, ByVal Words As String)
        Assert.Equal(Words, New CMoney().ReadBaht(Amount))
    End Sub
End Class
