Imports System.IO
Imports NUnit.Framework
Imports CytaFen

<TestFixture>
Public Class CytaFenTests
    ''' <summary>
    ''' A per-test folder with a GUID in its name, removed recursively after each test.
    ''' </summary>
    Private _dir As String

    <SetUp>
    Public Sub MakeDir()
        _dir = Path.Combine(Path.GetTempPath(), "cytafen" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(_dir)
    End Sub

    <TearDown>
    Public Sub RemoveDir()
        Directory.Delete(_dir, True)
    End Sub

    ''' <summary>
    ''' Writes the text to plain.txt, encrypts that file with the given key, and returns the path of
    ''' the written file.enc.
    ''' </summary>
    Private Function EncryptToFile(ByVal text As String, ByVal key As String) As String
        Dim plain As String = Path.Combine(_dir, "plain.txt")
        File.WriteAllText(plain, text)
        Dim enc As String = Path.Combine(_dir, "file.enc")
        File.WriteAllBytes(enc, New Encryption().encryptFile(plain, key))
        Return enc
    End Function

    <Test>
    Public Sub EncryptedFileDecryptsBackAndBytesRoundTripThroughGzip()
        Dim enc As String = EncryptToFile("router ospf 1", "SKU-1")
        Dim e As New Encryption()
        Assert.AreNotEqual("router ospf 1", Text.Encoding.UTF8.GetString(File.ReadAllBytes(enc)))
        ' The decrypted bytes may carry trailing zero bytes past the text, so they are trimmed
        ' before comparing.
        Assert.AreEqual("router ospf 1", Text.Encoding.UTF8.GetString(e.getDecryptedBytes(enc, "SKU-1")).TrimEnd(Chr(0)))
        ' Another SKU gives another key, so the text does not come back.
        Assert.AreNotEqual("router ospf 1", Text.Encoding.UTF8.GetString(e.getDecryptedBytes(enc, "SKU-2")).TrimEnd(Chr(0)))
        ' encryptString and decryptString take no key; the round trip only needs the two to agree
        ' with each other.
        Assert.AreEqual("router ospf 1", e.decryptString(e.encryptString("router ospf 1")))

        ' Five thousand repeated 'a' characters compress well, so the gzip output must be shorter
        ' than the input.
        Dim data As Byte() = Text.Encoding.UTF8.GetBytes(New String("a"c, 5000))
        Dim zipped As Byte() = e.compressBytes(data)
        Assert.Less(zipped.Length, data.Length)
        Assert.AreEqual(data, e.decompressBytes(zipped))
    End Sub

    <Test>
    Public Sub MachineKeyDependsOnHashAlgorithm()
        Dim md5Key As Byte() = Encryption.getRijndaelKey("S", Encryption.HashAlgorithmEnum.md5)
        Dim sha1Key As Byte() = Encryption.getRijndaelKey("S", Encryption.HashAlgorithmEnum.SHA1)
        ' The SHA1 key is 32 bytes and differs from the MD5 key. Calling without an algorithm
        ' gives the same key as MD5.
        Assert.AreEqual(32, sha1Key.Length)
        Assert.AreNotEqual(md5Key, sha1Key)
        Assert.AreEqual(md5Key, Encryption.getRijndaelKey("S"))
    End Sub

    <Test>
    Public Sub VersionXmlElementIsReadFromEncryptedFile()
        Dim enc As String = EncryptToFile("<version><sku>NS-PRO</sku></version>", "KEY-42")
        Dim act As New Activation()
        Assert.AreEqual("NS-PRO", act.getVersionXmlElement(enc, "sku", "KEY-42"))
        ' An element absent from the decrypted XML gives Nothing rather than an empty string or an
        ' exception.
        Assert.IsNull(act.getVersionXmlElement(enc, "expires", "KEY-42"))
    End Sub

    Private Shared Function FreePort() As Integer
        ' Binds port 0, reads the port the system chose, and releases it. The port is only likely
        ' to stay free until it is used.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
    End Function

    ''' <summary>
    ''' Runs inside the other application domain. It is Shared so that the callback carries no test
    ''' instance across the boundary.
    ''' </summary>
    Private Shared Sub AskAuthorization()
        Dim act As New Activation()
        ' Stores the isAuthorized code and the testWebConnection result in that domain's data
        ' under "result", for GetData to copy back.
        AppDomain.CurrentDomain.SetData("result", New Object() {act.isAuthorized("user@example.com", "pw", "NS-PRO", False), act.testWebConnection()})
    End Sub

    ''' <summary>Asks in an application domain whose config file names this licence server URL.</summary>
    Private Function AuthorizationAt(ByVal baseUrl As String) As Object()
        Dim cfg As String = Path.Combine(_dir, "licence.config")
        ' The URL is built by plain concatenation, so baseUrl must end in a slash; the unreachable
        ' case passes one explicitly.
        File.WriteAllText(cfg, "<configuration><appSettings><add key=""NetsimAccessUrl"" value=""" & baseUrl & "netsimaccess.asmx""/></appSettings></configuration>")
        ' A domain's configuration file is fixed when it is created, so each URL needs a new
        ' domain. The same base directory lets it load the test's assemblies.
        Dim domain As AppDomain = AppDomain.CreateDomain("licence", Nothing, New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = cfg})
        Try
            domain.DoCallBack(AddressOf AskAuthorization)
            Return CType(domain.GetData("result"), Object())
        Finally
            ' Unloading in Finally frees the domain even when the callback throws.
            AppDomain.Unload(domain)
        End Try
    End Function

    <Test>
    Public Sub AuthorizationIsRefusedWithoutAndByTheLicenceServer()
        ' Nothing listens on a free port: an unspecified error (6), and no connection.
        Dim unreachable() As Object = AuthorizationAt("http://127.0.0.1:" & FreePort() & "/")
        ' The boxed Integer code 6 is compared directly, while the connection flag is converted
        ' with CBool.
        Assert.AreEqual(6, unreachable(0))
        Assert.IsFalse(CBool(unreachable(1)))

        ' The server gets its own free port, separate from the one used for the unreachable URL
        ' above.
        Dim server As New UpdateServer.Server(FreePort(), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"))
        server.Start()
        Try
            ' The stand-in answers the connection test and knows no users (3 = user not found).
            Dim refused() As Object = AuthorizationAt(server.BaseUrl)
            Assert.AreEqual(3, refused(0))
            ' Code 3 comes with a working connection, so the refusal comes from the server and not
            ' from the network.
            Assert.IsTrue(CBool(refused(1)))
        Finally
            server.Stop()
        End Try
    End Sub
End Class
