Imports System.IO

''' <summary>
''' Build step: wraps the page's static markup (args(0)) in a Win32 .res file (args(1)) as string
''' resource 101, type 0xEBB, which the compiled page reads with ReadStringResource. A .res file
''' is an empty 32-byte header followed by one header per resource and its data, padded to 4 bytes.
''' </summary>
Module Program
    Sub Main(ByVal args As String())
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Using w As New BinaryWriter(File.Create(args(1)))
            For Each size As Integer In New Integer() {0, data.Length}
                w.Write(size)
                w.Write(32)
                ' Type and name as 0xFFFF followed by the numeric id.
                w.Write(If(size = 0, &HFFFF, &HEBBFFFF))
                w.Write(If(size = 0, &HFFFF, &H65FFFF))
                ' DataVersion, MemoryFlags, LanguageId, Version and Characteristics.
                w.Write(0L)
                w.Write(0L)
            Next
            w.Write(data)
            w.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
    End Sub
End Module
