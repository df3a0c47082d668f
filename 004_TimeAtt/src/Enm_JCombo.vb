''' <summary>
''' Byte-sized enumeration with three states, numbered zero through two.
''' </summary>
Public Enum Enm_JCombo As Byte
    Empty = 0
    NotList = 1
    Complete = 2
End Enum
