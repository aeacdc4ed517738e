''' <summary>
''' The About window: the program's name and version, and a button that closes it.
''' </summary>
Public Class About
    Inherits System.Windows.Forms.Form

    Friend WithEvents lbProduct As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button

    Public Sub New()
        lbProduct = New System.Windows.Forms.Label
        btnOK = New System.Windows.Forms.Button
        lbProduct.AutoSize = True
        lbProduct.Location = New System.Drawing.Point(12, 15)
        ' Reads the product name and version from the assembly's metadata at run time, so the
        ' window shows whatever the build declares; the CRLF puts the version on a second line,
        ' and AutoSize lets the label grow to fit both.
        lbProduct.Text = My.Application.Info.ProductName & vbCrLf & "Version " & My.Application.Info.Version.ToString()
        btnOK.Location = New System.Drawing.Point(207, 60)
        btnOK.Text = "OK"
        ClientSize = New System.Drawing.Size(294, 95)
        Controls.Add(lbProduct)
        Controls.Add(btnOK)
        ' Pressing Enter clicks OK, which runs btnOK_Click and closes the window.
        AcceptButton = btnOK
        ' FixedDialog with both boxes turned off keeps the 294 by 95 client area from being
        ' resized.
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Text = "About"
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Close()
    End Sub
End Class
