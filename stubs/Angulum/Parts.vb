' Stands in for the gauge control library, which can't be had here: the parts of a gauge, which the
' forms designer keeps in Form1.resx as binary-serialized objects, and the enumerations.

Public Enum TemplateType
    [Default]
    Demo
    CrossWise
End Enum

Public Enum NeedleControlType
    Programmatic
    Mouse
    HoursHand
    MinutesHand
    SecondsHand
    Demo
    Synchronized
End Enum

<Serializable()> Public Class FrameAndBackground
    Public FrameColor As Integer = Color.Black.ToArgb()
    Public BackgroundColor As Integer = Color.White.ToArgb()
End Class

<Serializable()> Public Class Caption
    Public Text As String
    ' Where the text's centre stands, as parts of the control's width and height.
    Public X, Y As Single
End Class

<Serializable()> Public Class CaptionCollection
    Public Items As Caption() = {}
End Class

<Serializable()> Public Class ScaleCollection
    Public Items As Scale() = {}

    Default Public ReadOnly Property Item(ByVal index As Integer) As Scale
        Get
            Return Items(index)
        End Get
    End Property
End Class

<Serializable()> Public Class Scale
    Public Minimum, Maximum As Single
    ' The arc from the minimum to the maximum; a SweepAngle of 360 is a whole turn.
    Public StartAngle, SweepAngle As Single
    Public Divisions As Integer
    Public Needles As Needle() = {}

    Friend Function At(ByVal fraction As Single) As Single
        Return Minimum + fraction * (Maximum - Minimum)
    End Function

    Friend Function FractionOf(ByVal value As Single) As Single
        Return (value - Minimum) / (Maximum - Minimum)
    End Function

    Friend Function AngleOf(ByVal value As Single) As Single
        Return StartAngle + FractionOf(value) * SweepAngle
    End Function

    ' An angle outside an arc that is not a whole turn gives the value at the nearer end.
    Friend Function ValueAt(ByVal angle As Single) As Single
        Dim a = ((angle - StartAngle) Mod 360 + 360) Mod 360
        If a > SweepAngle Then a = If(a - SweepAngle < 360 - a, SweepAngle, 0)
        Return At(a / SweepAngle)
    End Function
End Class

<Serializable()> Public Class Needle
    Private _Value As Single
    Private _Control As NeedleControlType
    <NonSerialized()> Friend Owner As Angulum
    <NonSerialized()> Friend Scale As Scale
    <NonSerialized()> Private Leader As Needle
    <NonSerialized()> Private Proportional As Boolean
    <NonSerialized()> Private Followers As List(Of Needle)

    Public Property Value As Single
        Get
            Return _Value
        End Get
        Set(ByVal value As Single)
            _Value = value
            If Owner IsNot Nothing Then Owner.Invalidate()
            If Followers Is Nothing Then Return
            For Each f In Followers
                If f.Control = NeedleControlType.Synchronized Then f.Follow()
            Next
        End Set
    End Property

    Public Property Control As NeedleControlType
        Get
            Return _Control
        End Get
        Set(ByVal value As NeedleControlType)
            _Control = value
            If value = NeedleControlType.Synchronized AndAlso Leader IsNot Nothing Then Follow()
        End Set
    End Property

    ' Proportional: stand at the same fraction of this scale as the leader does of its own;
    ' else take the leader's value as it is.
    Public Sub SynchronizeWith(ByVal other As Needle, ByVal proportional As Boolean)
        Leader = other
        Me.Proportional = proportional
        If other.Followers Is Nothing Then other.Followers = New List(Of Needle)
        other.Followers.Add(Me)
    End Sub

    Private Sub Follow()
        Value = If(Proportional, Scale.At(Leader.Scale.FractionOf(Leader.Value)), Leader.Value)
    End Sub
End Class
