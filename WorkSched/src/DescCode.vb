''' <summary>
''' Holds a read-only code and description pair, set once by the constructor and shown as "code -
''' description".
''' </summary>
Public Class DescCode
    Private myCode As String
    Private myDesc As String

    ''' <summary>
    ''' Arguments come description first, then code.
    ''' </summary>
    Public Sub New(ByVal strDesc As String, ByVal strCode As String)
        myCode = strCode
        myDesc = strDesc
    End Sub

    Public ReadOnly Property Code As String
        Get
            Return myCode
        End Get
    End Property

    Public ReadOnly Property Desc As String
        Get
            Return myDesc
        End Get
    End Property

    Public Overrides Function ToString() As String
        ' For example, New DescCode("Day", "D") yields "D - Day".
        Return myCode & " - " & myDesc
    End Function

End Class
