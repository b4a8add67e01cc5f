''' <summary>
''' Shown at start when versionCheck finds a newer version. mainForm sets Label2 (current) and
''' Label3 (newest).
''' </summary>
Public Class newVersionMessage
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
