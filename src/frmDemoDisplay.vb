Imports CodeVendor.Controls
''' <summary>
''' Handles the trial reminder's buttons for the designer-built layout: Close dismisses this form,
''' Buy now hands the purchase page to the shell, and Register opens the registration dialog over
''' it.
''' </summary>
Public Class frmDemoDisplay

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuy.Click
        ' The shell opens the address in the default browser, and the reminder stays open.
        Process.Start("http://jalrevo.com/purchase.aspx")
    End Sub

    Private Sub Grouper1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grouper1.Load

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frm As New Registration
        ' ShowDialog blocks here until the registration dialog closes, keeping the reminder
        ' disabled meanwhile.
        frm.ShowDialog()

    End Sub
End Class
