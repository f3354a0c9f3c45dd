''' <summary>
''' On load, ties the first needle of Angulum2's first scale to the first needle of Angulum1's first
''' scale.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Angulum2.Scales(0).Needles(0).SynchronizeWith(Angulum1.Scales(0).Needles(0), True)
        ' The control mode is set to Synchronized after the source needle has been assigned above.
        Angulum2.Scales(0).Needles(0).Control = Angulum.NeedleControlType.Synchronized
    End Sub

End Class
