Module WriteStringResource

    ' Usage: WriteStringResource markup-file res-file
    Sub Main(ByVal args As String())
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Using output As New BinaryWriter(File.Create(args(1)))
            ' An empty first entry marks a 32-bit .res file; the second holds the markup as type 101, name 101, language 0 (Mono looks the name up as 101 too).
            WriteHeader(output, 0, 0US, 0US)
            WriteHeader(output, data.Length, 101US, 101US)
            output.Write(data)
            output.Write(New Byte(2) {}, 0, (4 - data.Length Mod 4) Mod 4)
        End Using
    End Sub

    Private Sub WriteHeader(ByVal output As BinaryWriter, ByVal size As Integer, ByVal type As UShort, ByVal name As UShort)
        output.Write(size) : output.Write(32)
        output.Write(&HFFFFUS) : output.Write(type)
        output.Write(&HFFFFUS) : output.Write(name)
        output.Write(0) : output.Write(0US) : output.Write(0US) : output.Write(0) : output.Write(0)
    End Sub

End Module
