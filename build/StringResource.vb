' Writes the page's string resource (the markup text given first) as a Win32 .res file (given
' second): an empty entry, then one entry of type 0xEBB, name 101, as ASP.NET's compiled pages read.
Module StringResource
    Sub Main(ByVal args As String())
        Dim data As Byte() = System.IO.File.ReadAllBytes(args(0))
        Using w As New System.IO.BinaryWriter(System.IO.File.Create(args(1)))
            w.Write(0UI) : w.Write(32UI) : w.Write(&HFFFFUS) : w.Write(0US) : w.Write(&HFFFFUS) : w.Write(0US)
            w.Write(New Byte(15) {})
            w.Write(CUInt(data.Length)) : w.Write(32UI)
            w.Write(&HFFFFUS) : w.Write(&HEBBUS) : w.Write(&HFFFFUS) : w.Write(101US)
            w.Write(0UI) : w.Write(&H30US) : w.Write(0US) : w.Write(0UI) : w.Write(0UI)
            w.Write(data)
            w.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
    End Sub
End Module
