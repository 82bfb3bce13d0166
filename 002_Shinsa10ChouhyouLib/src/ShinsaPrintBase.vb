''' <summary>
''' Base class that gives derived print libraries a shared, settable error message string.
''' </summary>
Public Class ShinsaPrintBase

    Private _ErrMsg As String
    Public Property ErrMsg() As String
        Get
            Return _ErrMsg
        End Get
        Set(ByVal value As String)
            _ErrMsg = value
        End Set
    End Property

End Class
