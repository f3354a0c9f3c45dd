''' <summary>
''' Buttons step the first needle of Angulum1's first scale down or up by 5, wrapping within 0 to
''' 60, and the combo box index sets that needle's Control.
''' </summary>
Public Class Form1

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        Angulum1.Scales(0).Needles(0).Control = ComboBox1.SelectedIndex
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Val As Single
        Val = Angulum1.Scales(0).Needles(0).Value
        Val -= 5
        ' Wraps below zero, so 2 minus 5 gives -3, which is stored as 57.
        If Val < 0 Then Val += 60
        Angulum1.Scales(0).Needles(0).Value = Val
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Val As Single
        Val = Angulum1.Scales(0).Needles(0).Value
        Val += 5
        ' Wraps past 60, so 58 plus 5 gives 63, stored as 3; exactly 60 stays 60.
        If Val > 60 Then Val -= 60
        Angulum1.Scales(0).Needles(0).Value = Val
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This fires SelectedIndexChanged, so the needle's Control starts at 1.
        ComboBox1.SelectedIndex = 1
    End Sub
End Class
