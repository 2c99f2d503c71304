''' <summary>
''' Fills labels with the application name and full assembly version on load, and closes when its
''' button is clicked.
''' </summary>
Public Class frmVersion

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "自動検索くん for ネット通販店舗検索 -バージョン情報-"
        lblName.Text = Kensakun.ApplName
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

End Class
