' Stands in for Scripting.FileSystemObject and TextStream, which the program makes with
' CreateObject("Scripting.FileSystemObject") to read a whole text file (OpenTextFile(...).ReadAll).
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Scripting

    Public Enum IOMode
        ForReading = 1
        ForWriting = 2
        ForAppending = 8
    End Enum

    Public Enum Tristate
        TristateUseDefault = -2
        TristateMixed = -2
        TristateTrue = -1
        TristateFalse = 0
    End Enum

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        ''' <summary>Opens a text file; a missing file is created only when create is True (for writing/appending).</summary>
        Public Function OpenTextFile(fileName As String, Optional ioMode As IOMode = IOMode.ForReading, Optional create As Boolean = False, Optional format As Tristate = Tristate.TristateFalse) As TextStream
            If Not File.Exists(fileName) AndAlso (Not create OrElse ioMode = IOMode.ForReading) Then Throw New FileNotFoundException("File not found", fileName)
            Dim enc = If(format = Tristate.TristateTrue, Text.Encoding.Unicode, Text.Encoding.Default)
            ' Honours a byte-order mark and decodes such a file by it, whereas the real object in
            ' ASCII mode reads the mark bytes as characters.
            If ioMode = IOMode.ForReading Then Return New TextStream(New StreamReader(fileName, enc, True))
            Return New TextStream(New StreamWriter(fileName, ioMode = IOMode.ForAppending, enc))
        End Function

        Public Function FileExists(fileName As String) As Boolean
            Return File.Exists(fileName)
        End Function
    End Class

    Public Class TextStream
        Private ReadOnly _reader As TextReader
        Private ReadOnly _writer As TextWriter

        Friend Sub New(reader As TextReader)
            _reader = reader
        End Sub

        Friend Sub New(writer As TextWriter)
            _writer = writer
        End Sub

        Public ReadOnly Property AtEndOfStream As Boolean
            Get
                Return _reader Is Nothing OrElse _reader.Peek() < 0
            End Get
        End Property

        Public Function ReadAll() As String
            ' An empty file gives an empty string here, whereas the real ReadAll raises an
            ' input-past-end error.
            Return _reader.ReadToEnd()
        End Function

        Public Function ReadLine() As String
            Return _reader.ReadLine()
        End Function

        Public Sub Write(text As String)
            _writer.Write(text)
        End Sub

        Public Sub WriteLine(Optional text As String = "")
            _writer.WriteLine(text)
        End Sub

        Public Sub Close()
            If _reader IsNot Nothing Then _reader.Dispose()
            If _writer IsNot Nothing Then _writer.Dispose()
        End Sub
    End Class

End Namespace
