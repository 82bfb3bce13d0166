''' <summary>
''' Progress window whose Min, Max and Val properties read and write ProgressBar1's Minimum, Maximum
''' and Value directly. Callers should set the range before Val, because ProgressBar throws
''' ArgumentOutOfRangeException for a Value outside Minimum to Maximum.
''' </summary>
Public Class WaitForm

    Public Property Min() As Integer
        Get
            Return ProgressBar1.Minimum
        End Get
        Set(ByVal value As Integer)
            ProgressBar1.Minimum = value
        End Set
    End Property

    Public Property Max() As Integer
        Get
            Return ProgressBar1.Maximum
        End Get
        Set(ByVal value As Integer)
            ProgressBar1.Maximum = value
        End Set
    End Property

    Public Property Val() As Integer
        Get
            Return ProgressBar1.Value
        End Get
        Set(ByVal value As Integer)
            ProgressBar1.Value = value
        End Set
    End Property

    Private Sub WaitForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
