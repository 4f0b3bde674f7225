Imports System.Net
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports Nova.ApplicationUpdate

Namespace ApplicationUpdate

    <Collection("ApplicationUpdate")>
    Public Class InternetUpdateTests

        Private Shared Function Updater(scene As UpdateScene, app As String) As InternetUpdate
            ' As NORROVIO sets it up (OnlineUpdate.GetUpdater): the host's folder, where the updater lies too, and the update address.
            Dim up As New InternetUpdate(GetType(Context).Assembly, False)
            up.Context.ApplicationDirectory = scene.AppDir
            up.Context.UpdateDirectory = scene.AppDir
            up.Context.ApplicationName = "App.exe"
            up.Context.Url = scene.Url.Replace("app=demo", "app=" & app)
            Return up
        End Function

        <Fact>
        Public Sub FileListFromTheServiceHoldsOnlyFilesNewerThanTheApplications()
            Using scene As New UpdateScene("pw")
                IO.File.SetLastWriteTime(IO.Path.Combine(scene.AppDir, "a.txt"), UpdateScene.NewTime)
                Dim up = Updater(scene, "demo")
                Assert.Equal(1, up.UpdatesAvailable)
                Assert.True(up.Context.FileTimesInUtc)
                Assert.True(up.Context.FileResponseAsZip)

                Dim list = New Model.FileListWebReader(up.Context).Read()
                Dim b = Assert.Single(list)
                Assert.Equal("sub/b.txt", b.Name)
                Assert.Equal(UpdateScene.NewTime, b.LastWrite)
                Assert.Equal(IO.Path.Combine(scene.AppDir, "sub", "b.txt"), b.FullName)
                Assert.Equal(IO.Path.Combine(scene.AppDir, "OLD_VERSION", "sub", "b.txt"), b.SecurityCopyName)
                Assert.Equal(IO.Path.Combine(scene.AppDir, "Temp", "sub", "b.txt.zip"), b.TemporaryCopyName)
                Assert.EndsWith("&FNAME=sub/b.txt.download", b.Url.ToString())
                Assert.True(b.Size > 0)
            End Using
        End Sub

        <Fact>
        Public Sub AnswerSevenHundredIsThrownWithTheServicesText()
            Using scene As New UpdateScene()
                Dim ex = Assert.Throws(Of WebException)(Function() Updater(scene, "unknown").UpdatesAvailable)
                Assert.Contains("StatusCode: 700", ex.Message)
                Assert.Contains("No updates are offered for the application ""unknown""", ex.Message)
            End Using
        End Sub

        <Fact>
        Public Sub UserInstallAccessFollowsTheFoldersWriteRight()
            Using scene As New UpdateScene()
                Assert.True(New UserInstallAccess(scene.AppDir).CanInstall)
                Assert.True(New UserInstallAccess(scene.AppDir).CanUninstall)
                Assert.True(New UserInstallAccess(IO.Path.Combine(scene.AppDir, "new", "folder")).CanInstall)

                IO.File.SetAttributes(scene.AppDir, IO.FileAttributes.Directory Or IO.FileAttributes.ReadOnly)
                Assert.False(New UserInstallAccess(scene.AppDir).CanInstall)
                Assert.False(New UserInstallAccess(scene.AppDir).CanUninstall)
                Dim up As New InternetUpdate(GetType(Context).Assembly, True)
                up.Context.ApplicationDirectory = scene.AppDir
                Assert.False(up.UpdatesPossible)

                ' Of a folder's rules (Windows ACLs, which Mono does not read) one for its children only grants nothing on the folder itself.
                Dim access As New UserDirectoryAccess(New IO.DirectoryInfo(IO.Path.Combine(scene.AppDir, "missing")))
                Dim sid As New SecurityIdentifier("S-1-5-32-545")
                Dim acl As New AuthorizationRuleCollection()
                acl.AddRule(New FileSystemAccessRule(sid, FileSystemRights.Modify, InheritanceFlags.ContainerInherit, PropagationFlags.InheritOnly, AccessControlType.Allow))
                acl.AddRule(New FileSystemAccessRule(sid, FileSystemRights.Write, AccessControlType.Allow))
                Dim flags = System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance
                GetType(UserDirectoryAccess).GetField("mACL", flags).SetValue(access, acl)
                GetType(UserDirectoryAccess).GetMethod("Initialize", flags, Nothing, {GetType(SecurityIdentifier)}, Nothing).Invoke(access, {sid})
                Assert.True(access.CanWrite)
                Assert.False(access.CanModify)
            End Using
        End Sub

    End Class

End Namespace
