Imports System.IO

Namespace Global.VelvatorCollectorEngine

    ''' <summary>
    ''' Registration: writes the owner's registration request, keeps a copy of it, and checks
    ''' licence files. The key that would verify a licence file is not part of this program, so
    ''' every licence file is refused and the program stays unregistered.
    ''' </summary>
    Public Class BobEngine

        Public Structure StatParams
            Public Symbol As String
            Public Value As String
        End Structure

        Private Shared ReadOnly RequestCopy As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "SyriLin", "RegistrationRequest.txt")

        ''' <summary>
        ''' True once a registration request has been written.
        ''' </summary>
        Public ReadOnly Property JestPlikRejestracyjny() As Boolean
            Get
                Return File.Exists(RequestCopy)
            End Get
        End Property

        ''' <summary>
        ''' Writes the request as "name=value" lines and keeps a copy in the application-data folder.
        ''' </summary>
        Public Sub CreateRegistrationFile(ByVal licNo As String, ByVal owner As String, ByVal email As String, ByVal city As String, ByVal country As String, ByVal fileName As String, ByVal stats As StatParams())
            Dim lines As New List(Of String) From {"LicNo=" & licNo, "Owner=" & owner, "Email=" & email, "City=" & city, "Country=" & country}
            For Each s As StatParams In stats
                lines.Add(s.Symbol & "=" & s.Value.Replace(vbCr, "").Replace(vbLf, " "))
            Next
            File.WriteAllLines(fileName, lines)
            Directory.CreateDirectory(Path.GetDirectoryName(RequestCopy))
            File.Copy(fileName, RequestCopy, True)
        End Sub

        ''' <summary>
        ''' Writes the kept request again to a new file.
        ''' </summary>
        Public Sub CopyRegFile(ByVal fileName As String)
            File.Copy(RequestCopy, fileName, True)
        End Sub

        ''' <summary>
        ''' Reads the licence file and refuses it: there is no key here to verify one.
        ''' </summary>
        Public Sub RegisterFile(ByVal fileName As String)
            File.ReadAllBytes(fileName)
            Throw New InvalidDataException(String.Format("The licence file {0} cannot be verified, so it is refused. The program stays unregistered.", fileName))
        End Sub
    End Class
End Namespace
