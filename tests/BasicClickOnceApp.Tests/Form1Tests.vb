<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's own entry point and, once its message loop goes idle, records the text of
''' each visible control on the Form1 it opened.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartOpensForm1WithImageBoxAndButtons()
        Dim shown As String() = Nothing
        Dim inspect As EventHandler = Sub()
                                          ' The handler removes itself first, so it runs only once
                                          ' even though Idle keeps firing after the form is
                                          ' closed.
                                          RemoveHandler Application.Idle, inspect
                                          Dim form As Form1 = Application.OpenForms.OfType(Of Form1)().Single()
                                          shown = New Control() {form.mImageBox, form.mLoadButton, form.mUpdateButton, form.mStopButton}.Where(Function(control) control.Visible).Select(Function(control) control.Text).ToArray()
                                          ' Closing the only form ends the message loop, which
                                          ' lets the Invoke below return.
                                          form.Close()
                                      End Sub
        AddHandler Application.Idle, inspect
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        Assert.Equal({"", "Load", "Update", "Stop"}, shown)
    End Sub
End Class

''' <summary>
''' xUnit makes a new instance for each test, so the constructor and Dispose give every test a fresh
''' shown form, a fresh temporary folder and a clean program folder.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly mForm As New Form1
    Private ReadOnly mStartDirectory As String = Environment.CurrentDirectory
    Private ReadOnly mFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' The deployment code looks for *.application files in this folder, so whatever a test writes
    ''' here is removed in Dispose.
    ''' </summary>
    Private ReadOnly mProgramFolder As String = AppDomain.CurrentDomain.BaseDirectory

    Public Sub New()
        Directory.CreateDirectory(mFolder)
        mForm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mForm.Dispose()
        Environment.CurrentDirectory = mStartDirectory
        Directory.Delete(mFolder, True)
        ' File.Delete does nothing when a file is absent, so tests that never publish are also
        ' cleaned up.
        For Each installed As String In {"BasicClickOnceApp.application", "published.txt"}
            File.Delete(Path.Combine(mProgramFolder, installed))
        Next
    End Sub

    <Fact>
    Public Sub LoadShowsThePictureAtTheFixedPath()
        Using picture As New System.Drawing.Bitmap(64, 48)
            picture.Save(Path.Combine(mFolder, "c:\image.jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        ' The current directory is process-wide; Dispose restores it.
        Environment.CurrentDirectory = mFolder
        mForm.mLoadButton.PerformClick()
        Assert.Equal(New System.Drawing.Size(64, 48), mForm.mImageBox.Image.Size)
    End Sub

    <Fact>
    Public Sub LoadWithoutThePictureThrows()
        Environment.CurrentDirectory = mFolder
        Assert.Throws(Of FileNotFoundException)(Sub() mForm.mLoadButton.PerformClick())
    End Sub

    <Fact>
    Public Sub UpdateInstallsANewerPublishedVersion()
        Publish("1.0.0.0", "1.0.1.0")
        File.WriteAllText(Path.Combine(mFolder, "published.txt"), "new")
        Assert.Equal("Update is complete. Please restart the application.", ClickUpdate())
        Assert.Equal("new", File.ReadAllText(Path.Combine(mProgramFolder, "published.txt")))
        Assert.Contains("1.0.1.0", File.ReadAllText(Path.Combine(mProgramFolder, "BasicClickOnceApp.application")))
    End Sub

    <Fact>
    Public Sub UpdateWithTheSameVersionFindsNone()
        ' Equal versions do not compare as greater, so nothing is copied and published.txt never
        ' reaches the program folder.
        Publish("1.0.1.0", "1.0.1.0")
        Assert.Equal("There are no updates available", ClickUpdate())
        Assert.False(File.Exists(Path.Combine(mProgramFolder, "published.txt")))
    End Sub

    <Fact>
    Public Sub UpdateWithoutDeploymentManifestFindsNone()
        ' With no *.application beside the program, the application is not counted as network
        ' deployed.
        Assert.Equal("There are no updates available", ClickUpdate())
    End Sub

    ' Writes the installed deployment manifest beside the program and the published one in mFolder.
    Private Sub Publish(ByVal installedVersion As String, ByVal publishedVersion As String)
        ' Both manifests name the published one as their codebase, so the folder that updates are
        ' copied from is mFolder.
        Dim published As String = Path.Combine(mFolder, "BasicClickOnceApp.application")
        File.WriteAllText(Path.Combine(mProgramFolder, "BasicClickOnceApp.application"), Manifest(installedVersion, published))
        File.WriteAllText(published, Manifest(publishedVersion, published))
    End Sub

    Private Shared Function Manifest(ByVal version As String, ByVal codebase As String) As String
        ' Child matches elements by local name only, so the asm.v1 and asm.v2 namespaces do not
        ' get in the way; the file: URI is turned back into a path through Uri.LocalPath.
        Return <assembly xmlns="urn:schemas-microsoft-com:asm.v1">
                   <assemblyIdentity name="BasicClickOnceApp.application" version=<%= version %>/>
                   <deployment xmlns="urn:schemas-microsoft-com:asm.v2">
                       <deploymentProvider codebase=<%= New Uri(codebase).AbsoluteUri %>/>
                   </deployment>
               </assembly>.ToString()
    End Function

    ' Clicks Update and closes the modal message box that it shows, returning its text.
    Private Function ClickUpdate() As String
        Dim message As String = Nothing
        ' A Windows Forms timer ticks on the UI thread inside the message box's modal loop, so it
        ' can close the box while PerformClick is still blocked.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' Until the box opens, no other form is found and a tick
                                       ' does nothing.
                                       Dim box As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(form) form IsNot mForm)
                                       If box IsNot Nothing Then
                                           message = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(box))
                                           box.Close()
                                       End If
                                   End Sub
            timer.Start()
            mForm.mUpdateButton.PerformClick()
        End Using
        ' Stays Nothing if no box was shown.
        Return message
    End Function
End Class
