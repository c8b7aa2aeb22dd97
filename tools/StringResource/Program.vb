Imports System.IO

' Writes a .res file: an empty entry, then one entry of type 0x0EBB, name 101, holding the text file's bytes
' (the string resource that ReadStringResource() and CreateResourceBasedLiteralControl read).
Module Program

    Sub Main(args As String())
        Dim text As Byte() = File.ReadAllBytes(args(0))
        Using w As New BinaryWriter(File.Create(args(1)))
            WriteEntry(w, 0, 0, 0, 0)
            WriteEntry(w, text.Length, &HEBB, 101, &H30)
            w.Write(text)
            Dim pad As Integer = (4 - text.Length Mod 4) Mod 4
            w.Write(New Byte(pad) {}, 0, pad)
        End Using
    End Sub

    Private Sub WriteEntry(w As BinaryWriter, dataSize As Integer, type As Integer, name As Integer, memoryFlags As Integer)
        w.Write(dataSize)
        w.Write(32)
        w.Write(&HFFFFUS) : w.Write(CUShort(type))
        w.Write(&HFFFFUS) : w.Write(CUShort(name))
        w.Write(0)
        w.Write(CUShort(memoryFlags))
        w.Write(CUShort(0))
        w.Write(0)
        w.Write(0)
    End Sub

End Module
