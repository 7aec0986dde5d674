Imports System.IO
Imports VelvatorCollectorEngine

Public Class RegistrationTests

    ''' <summary>
    ''' Path of a request file kept under the user's application data. The first test records what
    ''' was there and puts it back afterwards.
    ''' </summary>
    Private Shared ReadOnly Kept As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "SyriLin", "RegistrationRequest.txt")
    ''' <summary>
    ''' A fresh folder under the temporary path for each test-class instance. Tests write their
    ''' request and licence files into it.
    ''' </summary>
    Private dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(dir)
    End Sub

    <Fact>
    Public Sub RegistrationRequest_IsWrittenKeptAndCopiedAgain()
        Dim keptBefore As Boolean = File.Exists(Kept)
        ' The earlier content is read before the test runs, so the Finally block can restore it or
        ' remove a file that did not exist.
        Dim saved As String = If(keptBefore, File.ReadAllText(Kept), Nothing)
        Try
            Dim bob As New BobEngine
            Dim stats(1) As BobEngine.StatParams
            stats(0).Symbol = "Poznanie"
            stats(0).Value = "Z forum"
            stats(1).Symbol = "Poznanie_Opis"
            ' The line break inside this value is expected to come out as one space, giving the
            ' line "Poznanie_Opis=A coin forum".
            stats(1).Value = "A coin" & vbCrLf & "forum"
            Dim request As String = Path.Combine(dir, "request.gbbmsg")
            ' The request is expected to hold one Key=Value line for each argument, followed by
            ' one line for each stat in array order.
            bob.CreateRegistrationFile("123", "Ann Owner", "ann@localhost", "Lodz", "Poland", request, stats)
            Assert.Equal({"LicNo=123", "Owner=Ann Owner", "Email=ann@localhost", "City=Lodz", "Country=Poland", "Poznanie=Z forum", "Poznanie_Opis=A coin forum"}, File.ReadAllLines(request))
            Assert.True(bob.JestPlikRejestracyjny)
            Dim again As String = Path.Combine(dir, "again.gbbmsg")
            ' The copy must match the request text exactly.
            bob.CopyRegFile(again)
            Assert.Equal(File.ReadAllText(request), File.ReadAllText(again))
        Finally
            ' This runs even when an assertion fails, so the user's kept file is never left
            ' changed by the test.
            If keptBefore Then File.WriteAllText(Kept, saved) Else File.Delete(Kept)
        End Try
    End Sub

    <Fact>
    Public Sub LicenceFiles_AreAllRefused()
        Dim bob As New BobEngine
        Dim licence As String = Path.Combine(dir, "licence.reg")
        File.WriteAllText(licence, "LicNo=123" & vbLf & "Key=0123456789ABCDEF")
        ' A file that looks like key/value pairs is refused as data.
        Assert.Throws(Of InvalidDataException)(Sub() bob.RegisterFile(licence))
        ' A missing path gives FileNotFoundException, and a path that names a folder gives
        ' UnauthorizedAccessException.
        Assert.Throws(Of FileNotFoundException)(Sub() bob.RegisterFile(Path.Combine(dir, "missing.reg")))
        Assert.Throws(Of UnauthorizedAccessException)(Sub() bob.RegisterFile(dir))
    End Sub
End Class
