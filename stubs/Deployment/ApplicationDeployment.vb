' Stand-in for ClickOnce's ApplicationDeployment (System.Deployment), which is not to be had here.
' The program's folder holds its deployment manifest (*.application): the installed version is its
' assemblyIdentity/@version, and deployment/deploymentProvider/@codebase is the path or file: URI
' of the published deployment manifest, whose folder holds the newer version.
Namespace System.Deployment.Application

    Public Class ApplicationDeployment

        Private ReadOnly mFolder As String
        Private ReadOnly mManifest As String

        Private Sub New(ByVal folder As String, ByVal manifest As String)
            mFolder = folder
            mManifest = manifest
        End Sub

        Public Shared ReadOnly Property IsNetworkDeployed() As Boolean
            Get
                Return Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.application").Length > 0
            End Get
        End Property

        Public Shared ReadOnly Property CurrentDeployment() As ApplicationDeployment
            Get
                If Not IsNetworkDeployed Then
                    Throw New InvalidOperationException("The application was not installed through ClickOnce.")
                End If
                Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
                Return New ApplicationDeployment(folder, Directory.GetFiles(folder, "*.application")(0))
            End Get
        End Property

        Public Function CheckForUpdate() As Boolean
            Return ManifestVersion(UpdateLocation()) > ManifestVersion(mManifest)
        End Function

        Public Sub Update()
            For Each published As String In Directory.GetFiles(Path.GetDirectoryName(UpdateLocation()))
                Dim installed As String = Path.Combine(mFolder, Path.GetFileName(published))
                ' A new file, so that the running program keeps the one it has open.
                File.Delete(installed)
                File.Copy(published, installed)
            Next
        End Sub

        Private Function UpdateLocation() As String
            Dim provider As XElement = Child(Child(XElement.Load(mManifest), "deployment"), "deploymentProvider")
            Return New Uri(provider.@codebase).LocalPath
        End Function

        Private Shared Function ManifestVersion(ByVal manifest As String) As Version
            Return New Version(Child(XElement.Load(manifest), "assemblyIdentity").@version)
        End Function

        Private Shared Function Child(ByVal parent As XElement, ByVal name As String) As XElement
            Return parent.Elements().First(Function(element) element.Name.LocalName = name)
        End Function
    End Class
End Namespace
