'' Page about : program name, version and the serial number of the connected module
Public Class frmAbout

    Private Sub frmAbout_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim frm As Form

        If Not Me.Visible Then Exit Sub

        lblProgramName.Text = frmMain.ProgramName
        lblProductver.Text = "Version : " & Application.ProductVersion
        '' frmMain.DisplayConON enables the labels only while a module is connected
        If lblSerialNum.Enabled Then
            For Each frm In Application.OpenForms
                If TypeOf frm Is frmMain Then
                    lblSerialNum.Text = "Serial No. : " & CType(frm, frmMain).SendCommand("RSN")
                    Exit For
                End If
            Next
        End If
    End Sub

End Class
