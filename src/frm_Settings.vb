''' <summary>
''' Settings dialog whose Apply button turns the baud-rate selection into bBitrate. OK reports
''' DialogResult.OK only after Apply has run, and the shared lApplyEnable, set before the form
''' shows, decides on load whether Apply is enabled.
''' </summary>
Public Class frm_Settings
    Public bBitrate As Integer
    Public Shared lApplyEnable As Boolean

    Private Sub btn_Ok_Click(sender As Object, e As EventArgs) Handles btn_Ok.Click
        If btnApply.Tag IsNot Nothing Then DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        ' With nothing selected (index -1), bBitrate falls back to 3, the same value as index 1;
        ' any index above 2 leaves bBitrate unchanged.
        Select Case cmb_Baudrate.SelectedIndex
            Case -1
                bBitrate = 3
            Case 0
                bBitrate = 2
            Case 1
                bBitrate = 3
            Case 2
                bBitrate = 4
        End Select
        Me.btnApply.Tag = 0
    End Sub

    Private Sub frm_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnApply.Enabled = lApplyEnable

    End Sub
End Class
