Imports System.IO

''' <summary>
''' Writes a text file as the Win32 resource that TemplateControl.ReadStringResource reads, ID 101
''' of type 0xEBB, in a .res file: an empty entry, then that entry's header and its data.
''' Usage: StringResource source destination
''' </summary>
Module Program

    Sub Main(ByVal args As String())
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Using writer As New BinaryWriter(File.Create(args(1)))
            WriteHeader(writer, 0, 0, 0)
            WriteHeader(writer, data.Length, &HEBB, 101)
            writer.Write(data)
            writer.Write(New Byte(3) {}, 0, (4 - data.Length Mod 4) Mod 4)
        End Using
    End Sub

    Private Sub WriteHeader(ByVal writer As BinaryWriter, ByVal dataSize As Integer, ByVal type As Short, ByVal name As Short)
        writer.Write(dataSize)
        writer.Write(32)
        writer.Write(&HFFFFUS)
        writer.Write(type)
        writer.Write(&HFFFFUS)
        writer.Write(name)
        writer.Write(0)
        writer.Write(0S)
        writer.Write(0S)
        writer.Write(0)
        writer.Write(0)
    End Sub

End Module
