' Keeps the program-wide password and admin-permission settings stored in TAM_ConfigProgramTime,
' loading them into one cached object and writing them back as a single update. The constructor
' copies the first row of that table into the properties. Save writes a caller-built object back
' and drops the cache. IsStrongPassword reads through the private Instance function, so it checks
' against the cached policy. The shared _Instance field is the only state shared between calls: it
' is filled lazily and emptied by Save, so a check made after a Save reads the table again.
Option Compare Text
Option Explicit On
Imports System.Text.RegularExpressions

Public Class PasswordPolicy
    ''' <summary>
    ''' Cached policy used by IsStrongPassword; Nothing until the first check and again after each
    ''' Save.
    ''' </summary>
    Private Shared _Instance As PasswordPolicy
    Private _PasswordExpire As Boolean = False
    ''' <summary>
    ''' The Byte settings hold 0 to 255, so a stored value outside that range fails conversion in
    ''' the constructor and leaves the field at 0.
    ''' </summary>
    Private _PasswordExpireDay As Byte
    Private _PasswordStrong As Boolean = False
    Private _PasswordNotDuplicate As Boolean
    Private _PasswordStrongChar As Byte
    Private _PasswordStrongSpecialChar As Byte
    Private _PasswordLock As Boolean = False
    ''' <summary>
    ''' Unlike the counts and day or time settings, this is an Integer, so it is not limited to 0 to
    ''' 255 when read back.
    ''' </summary>
    Private _PasswordGenerateBy As Integer
    Private _PasswordLockTime As Byte
    Private _AdminCanDeleteApproveInOut As Boolean = False
    Private _AdminCanDeleteApproveOT As Boolean = False
    Private _AdminCanEditApproveOT As Boolean = False
    Private _AdminCanAddOtForEmployee As Boolean = False
    Private _AdminCanAddLeaveForEmployee As Boolean = False
    Private _TrainingCareerPath As Boolean = False
    ''' <summary>
    ''' Loads the single settings row; if the connection, query or read fails, the outer Catch
    ''' passes the error on to the caller instead of returning a policy with every field at its default.
    ''' </summary>
    Public Sub New()
        Try
            Using connLocal As New connExecute
                Using dtbLocal As IDataReader = connLocal.ExecuteReader("select * from TAM_ConfigProgramTime")
                    ' When the table has no row, Read returns False and every field access below
                    ' throws; each inner Catch swallows that, so the object keeps the declared
                    ' defaults of False and 0.
                    dtbLocal.Read()


                    ' Each column is read in its own Try so that a missing column, a DBNull, or a
                    ' value that cannot convert to the property type leaves only that one property
                    ' at its default while the rest still load.
                    Try
                        Me.AdminCanDeleteApproveOT = dtbLocal!AdminCanDeleteApproveOT
                    Catch ex As Exception

                    End Try
                    Try
                        Me.AdminCanDeleteApproveInOut = dtbLocal!AdminCanDeleteApproveInOut
                    Catch ex As Exception

                    End Try
                    Try
                        Me.AdminCanEditApproveOT = dtbLocal!AdminCanEditApproveOT
                    Catch ex As Exception

                    End Try
                    Try
                        Me.AdminCanAddLeaveForEmployee = dtbLocal!AdminCanAddLeaveForEmployee
                    Catch ex As Exception

                    End Try
                    Try
                        Me.AdminCanAddOtForEmployee = dtbLocal!AdminCanAddOtForEmployee
                    Catch ex As Exception

                    End Try
                    Try
                        Me.PasswordExpire = dtbLocal!PasswordExpire
                    Catch ex As Exception

                    End Try
                    Try
                        Me.PasswordExpireDay = dtbLocal!PasswordExpireDay
                    Catch ex As Exception

                    End Try
                    Try
                        Me.PasswordStrong = dtbLocal!PasswordStrong
                    Catch ex As Exception

                    End Try
                    Try
                        Me.PasswordStrongChar = dtbLocal!PasswordStrongChar
                    Catch ex As Exception

                    End Try
                    Try
                        Me.PasswordStrongSpecialChar = dtbLocal!PasswordStrongSpecialChar
                    Catch ex As Exception

                    End Try
                    Try
                        Me.PasswordLock = dtbLocal!PasswordLock
                    Catch ex As Exception

                    End Try
                    Try
                        Me.PasswordNotDuplicate = dtbLocal!PasswordNotDuplicate
                    Catch ex As Exception

                    End Try

                    Try
                        Me.PasswordLockTime = dtbLocal!PasswordLockTime
                    Catch ex As Exception

                    End Try

                    ' These last two blocks reset the property explicitly on failure, but the
                    ' values they set match the field defaults, so the outcome equals that of the
                    ' silent blocks above.
                    Try
                        Me.PasswordGenerateBy = dtbLocal!PasswordGenerateBy
                    Catch ex As Exception
                        Me.PasswordGenerateBy = 0
                    End Try
                    Try
                        Me.TrainingCareerPath = dtbLocal!TrainingCareerPath
                    Catch ex As Exception
                        Me.TrainingCareerPath = False
                    End Try
                End Using
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Builds the policy from the database on first use and returns that same object afterwards;
    ''' Save clears _Instance, so the next IsStrongPassword call reloads the saved policy.
    ''' </summary>
    Private Shared Function Instance() As PasswordPolicy
        If _Instance Is Nothing Then
            _Instance = New PasswordPolicy
        End If
        Return _Instance
    End Function
    Public Property PasswordExpire() As Boolean
        Get
            Return _PasswordExpire
        End Get
        Set(ByVal Value As Boolean)
            _PasswordExpire = Value
        End Set
    End Property
    Public Property PasswordExpireDay() As Byte
        Get
            Return _PasswordExpireDay
        End Get
        Set(ByVal Value As Byte)
            _PasswordExpireDay = Value
        End Set
    End Property
    Public Property PasswordStrong() As Boolean
        Get
            Return _PasswordStrong
        End Get
        Set(ByVal Value As Boolean)
            _PasswordStrong = Value
        End Set
    End Property
    Public Property PasswordNotDuplicate() As Boolean
        Get
            Return _PasswordNotDuplicate
        End Get
        Set(ByVal Value As Boolean)
            _PasswordNotDuplicate = Value
        End Set
    End Property
    Public Property PasswordStrongChar() As Byte
        Get
            Return _PasswordStrongChar
        End Get
        Set(ByVal Value As Byte)
            _PasswordStrongChar = Value
        End Set
    End Property
    Public Property PasswordStrongSpecialChar() As Byte
        Get
            Return _PasswordStrongSpecialChar
        End Get
        Set(ByVal Value As Byte)
            _PasswordStrongSpecialChar = Value
        End Set
    End Property
    Public Property PasswordLock() As Boolean
        Get
            Return _PasswordLock
        End Get
        Set(ByVal Value As Boolean)
            _PasswordLock = Value
        End Set
    End Property
    Public Property PasswordGenerateBy() As Integer
        Get
            Return _PasswordGenerateBy
        End Get
        Set(ByVal Value As Integer)
            _PasswordGenerateBy = Value
        End Set
    End Property
    Public Property PasswordLockTime() As Byte
        Get
            Return _PasswordLockTime
        End Get
        Set(ByVal Value As Byte)
            _PasswordLockTime = Value
        End Set
    End Property

    Public Property AdminCanDeleteApproveInOut() As Boolean
        Get
            Return _AdminCanDeleteApproveInOut
        End Get
        Set(ByVal Value As Boolean)
            _AdminCanDeleteApproveInOut = Value
        End Set
    End Property
    Public Property AdminCanDeleteApproveOT() As Boolean
        Get
            Return _AdminCanDeleteApproveOT
        End Get
        Set(ByVal Value As Boolean)
            _AdminCanDeleteApproveOT = Value
        End Set
    End Property
    Public Property AdminCanEditApproveOT() As Boolean
        Get
            Return _AdminCanEditApproveOT
        End Get
        Set(ByVal Value As Boolean)
            _AdminCanEditApproveOT = Value
        End Set
    End Property

    Public Property AdminCanAddOtForEmployee() As Boolean
        Get
            Return _AdminCanAddOtForEmployee
        End Get
        Set(ByVal Value As Boolean)
            _AdminCanAddOtForEmployee = Value
        End Set
    End Property
    Public Property AdminCanAddLeaveForEmployee() As Boolean
        Get
            Return _AdminCanAddLeaveForEmployee
        End Get
        Set(ByVal Value As Boolean)
            _AdminCanAddLeaveForEmployee = Value
        End Set
    End Property
    Public Property TrainingCareerPath() As Boolean
        Get
            Return _TrainingCareerPath
        End Get
        Set(ByVal Value As Boolean)
            _TrainingCareerPath = Value
        End Set
    End Property
    Public Shared Sub Save(ByVal xPolicy As PasswordPolicy)
        ' Every value is numeric, so the statement contains only digits, signs and column names.
        ' CInt turns True into -1 and False into 0, so PasswordExpire = True writes -1, which the
        ' constructor reads back as True because any non-zero number converts to True. With no
        ' WHERE clause, these columns are set on every row of the table, while the constructor
        ' reads only the first.
        Dim xsql As String = "update TAM_ConfigProgramTime set PasswordExpire = " & CInt(xPolicy.PasswordExpire) & _
            ",PasswordExpireDay = " & xPolicy.PasswordExpireDay & _
            ",PasswordStrong = " & CInt(xPolicy.PasswordStrong) & _
            ",PasswordStrongChar = " & xPolicy.PasswordStrongChar & _
            ",PasswordStrongSpecialChar = " & xPolicy.PasswordStrongSpecialChar & _
            ",PasswordLock = " & CInt(xPolicy.PasswordLock) & _
            ",PasswordLockTime = " & xPolicy.PasswordLockTime & _
            ",AdminCanDeleteApproveOT = " & CInt(xPolicy.AdminCanDeleteApproveOT) & _
            ",AdminCanDeleteApproveInOut = " & CInt(xPolicy.AdminCanDeleteApproveInOut) & _
            ",AdminCanEditApproveOT = " & CInt(xPolicy.AdminCanEditApproveOT) & _
            ",PasswordGenerateBy = " & xPolicy.PasswordGenerateBy & _
            ",AdminCanAddOtForEmployee = " & CInt(xPolicy.AdminCanAddOtForEmployee) & _
            ",AdminCanAddLeaveForEmployee = " & CInt(xPolicy.AdminCanAddLeaveForEmployee) & _
            ",TrainingCareerPath= " & CInt(xPolicy.TrainingCareerPath) & _
            ",PasswordNotDuplicate= " & CInt(xPolicy.PasswordNotDuplicate)
        ' Using disposes the connection even when the update throws, and the exception then
        ' reaches the caller.
        Using conn As New connExecute
            conn.ExecuteNonQuery(xsql)
        End Using
        ' Cleared only after the update succeeds; if ExecuteNonQuery throws, the old cached policy
        ' stays in use.
        _Instance = Nothing
    End Sub
    Public Shared Function IsStrongPassword(ByVal xPassWord As String) As Boolean
        With Instance()
            ' With strength checking off, any password passes, including an empty one; Nothing
            ' also passes here because Trim is never reached.
            If Not .PasswordStrong Then
                Return True
            End If
            ' Leading and trailing spaces are dropped before counting, so they add neither length
            ' nor special characters, while inner spaces still count as \W matches; with checking
            ' on, a Nothing password throws here.
            xPassWord = xPassWord.Trim()
            ' \W matches each character that is not a letter, digit or underscore. With
            ' PasswordStrongChar 8 and PasswordStrongSpecialChar 2, "abc#1234" has length 8 but
            ' one match and fails, while "abc#12$4" has two matches and passes; with both at 0
            ' every trimmed string passes.
            If xPassWord.Length < .PasswordStrongChar OrElse Regex.Matches(xPassWord, "\W").Count < .PasswordStrongSpecialChar Then
                Return False
            End If
            Return True
        End With
    End Function

End Class
