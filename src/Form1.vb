Public Class Form1

    Private Sub LoadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mLoadButton.Click
        ' FromFile keeps the file locked while the image lives, so the image it replaces is disposed.
        Dim replacedImage As System.Drawing.Image = mImageBox.Image
        mImageBox.Image = System.Drawing.Image.FromFile("c:\image.jpg")
        If replacedImage IsNot Nothing Then replacedImage.Dispose()
    End Sub

    Private Sub mUpdateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mUpdateButton.Click
        ' CurrentDeployment throws unless the program was installed and launched through
        ' ClickOnce; a program started any other way has no updates.
        If Not System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
            MessageBox.Show("There are no updates available")
            Return
        End If
        Dim currentDeployment As System.Deployment.Application.ApplicationDeployment = System.Deployment.Application.ApplicationDeployment.CurrentDeployment
        If currentDeployment.CheckForUpdate() Then
            ' The new version runs only after a restart.
            currentDeployment.Update()
            MessageBox.Show("Update is complete. Please restart the application.")
        Else
            MessageBox.Show("There are no updates available")
        End If
    End Sub

    Private Sub mStopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mStopButton.Click
        System.Diagnostics.Debugger.Break()
    End Sub
End Class
