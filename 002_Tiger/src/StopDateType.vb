''' <summary>
''' Backed by Byte, so each kind of day off fits in one byte.
''' </summary>
Public Enum StopDateType As Byte
	Normal = 0				' 平日
	WeekendNormal = 1		' 例假
	WeekendExtra = 2		' 特殊
	Customize = 3			' 特休
End Enum
