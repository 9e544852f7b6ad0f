' Writes a Win32 .res file whose one entry, of type 101, holds the bytes of the page's markup
' file: the string resource that the compiled page reads its static markup from.
' Usage: MarkupRes <markup file> <.res file>
Module MarkupRes
    Sub Main(args As String())
        Dim data As Byte() = IO.File.ReadAllBytes(args(0))
        Using w As New IO.BinaryWriter(IO.File.Create(args(1)))
            ' The empty entry every .res file starts with.
            w.Write(New Byte() {0, 0, 0, 0, 32, 0, 0, 0, &HFF, &HFF, 0, 0, &HFF, &HFF, 0, 0})
            w.Write(New Byte(15) {})
            ' The entry's header: sizes, type 101, name 101, version, flags, language 0.
            w.Write(CUInt(data.Length))
            w.Write(32UI)
            For Each part As UShort In New UShort() {&HFFFFUS, 101US, &HFFFFUS, 101US}
                w.Write(part)
            Next
            w.Write(0UI)
            w.Write(&H30US)
            w.Write(0US)
            w.Write(0UI)
            w.Write(0UI)
            w.Write(data)
            w.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
    End Sub
End Module
