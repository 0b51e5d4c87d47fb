Imports System.IO
Imports NUnit.Framework

<TestFixture>
Public Class UpdaterTests

    <Test>
    Public Sub UpdateLabPacksStopsAtTheLicenceCheck()
        Dim base As String = AppDomain.CurrentDomain.BaseDirectory
        ' Binding to port 0 lets the OS pick a free loopback port; the port is read off the
        ' listener, which is stopped so the server can take it.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim server As New UpdateServer.Server(CType(probe.LocalEndpoint, Net.IPEndPoint).Port, Path.Combine(base, "data"))
        probe.Stop()
        server.Start()
        ' CytaFen's licence server, read from the test host's config file: the stand-in.
        Dim config As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
        ' The test host's config file is overwritten so NetsimAccessUrl points at the local
        ' server's netsimaccess.asmx; Finally deletes it again.
        File.WriteAllText(config, "<configuration><appSettings><add key=""NetsimAccessUrl"" value=""" & server.BaseUrl & "netsimaccess.asmx""/></appSettings></configuration>")
        Dim dir As String = Path.Combine(Path.GetTempPath(), "lpu" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim db As String = Path.Combine(dir, "labs.sdf")
            File.WriteAllBytes(db, New Byte() {})
            Using cn As New System.Data.SqlServerCe.SqlCeConnection("Data Source=" & db)
                cn.Open()
                Using cmd As New System.Data.SqlServerCe.SqlCeCommand(File.ReadAllText(Path.Combine(base, "data", "NavigatorData.sql")), cn)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            ' The bytes of the freshly built database are kept to show later that the update wrote
            ' nothing into it.
            Dim before As Byte() = File.ReadAllBytes(db)
            ' DataDirectory points at the scratch folder that holds labs.sdf, the file name handed
            ' to the Updater.
            AppDomain.CurrentDomain.SetData("DataDirectory", dir)

            Dim updater As New LabPackUtilities.Updater("student@example.com", "secret", "NS-PRO", "labs.sdf", "", 4000, dir, 2000)
            Dim messages As New List(Of String)
            AddHandler updater.ErrorMessage, Sub(m) messages.Add("error: " & m)
            AddHandler updater.UpdateStatus, Sub(m) messages.Add("status: " & m)
            updater.UpdateLabPacks()

            ' The stand-in knows no users, and no lab pack is asked for or written.
            Assert.AreEqual(New String() {"error: Username Not Found"}, messages)
            ' IsUpdating is back to False once UpdateLabPacks returns, even though it stopped on
            ' an error.
            Assert.IsFalse(updater.IsUpdating)
            Assert.AreEqual(before, File.ReadAllBytes(db))
        Finally
            ' Stopping the server, deleting the config and removing the folder run even when an
            ' assertion fails.
            server.Stop()
            File.Delete(config)
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
