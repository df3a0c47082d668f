''' <summary>
''' The picture setting ModuleLang.ck_Pic reads from the language file: 0 loads no person
''' pictures, 1 loads them.
''' </summary>
Public Enum CK_Pic_lang
    CkOff = 0
    CkOn = 1
End Enum
