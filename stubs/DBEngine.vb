' Stand-in for DBEngine of the Microsoft Access database engine (DAO), a COM engine of Office
' that cannot be had here. CompactDatabase checks its files as the engine would and writes the
' destination as a plain copy of the source: it takes the password but cannot check it, as it
' cannot read the engine's own password store.
Public Class DBEngine

    Public Sub CompactDatabase(ByVal SrcName As String, ByVal DstName As String, Optional ByVal DstLocale As Object = Nothing, Optional ByVal Options As Object = Nothing, Optional ByVal SrcLocale As Object = Nothing)
        If Not IO.File.Exists(SrcName) Then Throw New IO.FileNotFoundException("Could not find file '" & SrcName & "'.", SrcName)
        'An Access file holds its format's name from its fifth byte
        Dim header(18) As Byte
        Using stream As IO.FileStream = IO.File.OpenRead(SrcName)
            stream.Read(header, 0, header.Length)
        End Using
        Dim strFormat As String = Text.Encoding.ASCII.GetString(header, 4, 15)
        If strFormat <> "Standard Jet DB" AndAlso strFormat <> "Standard ACE DB" Then
            Throw New InvalidOperationException("Unrecognized database format '" & SrcName & "'.")
        End If
        If IO.File.Exists(DstName) Then Throw New IO.IOException("Database '" & DstName & "' already exists.")
        IO.File.Copy(SrcName, DstName)
    End Sub

End Class
