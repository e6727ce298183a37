''' <summary>
''' Dialog that centres itself over the main form when it loads, then activates itself to take
''' focus.
''' </summary>
Public Class DialogProgress

    Private Sub DialogProgress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Centres over frmMain, e.g. Left 100, Width 800, own Width 176 gives Left 412.
        Me.Left = CInt(My.Forms.frmMain.Left + (My.Forms.frmMain.Width - Me.Width) / 2)
        ' Vertical centring uses the same formula, and CInt rounds a half-pixel result to the even
        ' integer, so 50.5 becomes 50.
        Me.Top = CInt(My.Forms.frmMain.Top + (My.Forms.frmMain.Height - Me.Height) / 2)
        Me.Activate()

    End Sub

    Private Sub ProgressBarTaskWave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgressBarTaskWave.Click

    End Sub

End Class
