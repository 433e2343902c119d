''' <summary>
''' Subclasses two timer types so each instance carries an integer command value; TimerEx also keeps
''' the index supplied to its constructor.
''' </summary>
Friend Class TimerEx
    Inherits Timer

    Public Index As Integer
    Private _iCmd As Integer

    Public Sub New(ByVal Index As Integer)
        MyBase.New()
        Me.Index = Index
    End Sub


    Public Property iCmd As Integer
        Get
            Return _iCmd
        End Get
        Set(value As Integer)
            _iCmd = value
        End Set
    End Property

End Class

''' <summary>
''' Same command property on System.Timers.Timer, but with no index.
''' </summary>
Friend Class TimerEx2
    Inherits System.Timers.Timer

    Private _iCmd As Integer

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property iCmd As Integer
        Get
            Return _iCmd
        End Get
        Set(value As Integer)
            _iCmd = value
        End Set
    End Property
End Class
