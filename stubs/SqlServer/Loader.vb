' Stand-in for SQL Server: loads T-SQL script files (batches separated by lines holding only GO) through the provider.
' Usage: SqlServer.exe "<connection string>" file.sql|folder ...   (exit code = number of failed batches)
Imports System.IO
Imports System.Text.RegularExpressions

Namespace SqlServerStandIn

    Public Module Loader

        Public Function Main(args As String()) As Integer
            If args.Length < 2 Then
                Console.Error.WriteLine("usage: SqlServer.exe ""<connection string>"" file.sql|folder ...")
                Return 1
            End If
            Dim files As New List(Of String)
            For Each a In args.Skip(1)
                If Directory.Exists(a) Then
                    files.AddRange(Directory.GetFiles(a, "*.sql").OrderBy(Function(f) f, StringComparer.Ordinal))
                Else
                    files.Add(a)
                End If
            Next
            Dim failed = 0
            Using cn As New SqlServerConnection(args(0))
                cn.Open()
                For Each f In files
                    ' A line such as GO 5, which sqlcmd reads as a repeat count, does not match
                    ' this pattern and stays inside the batch as text.
                    Dim batches = Regex.Split(File.ReadAllText(f), "^\s*GO\s*;?\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                    Dim n = 0, ok = 0
                    For Each batch In batches
                        n += 1
                        If batch.Trim() = "" Then Continue For
                        Try
                            Using cmd = cn.CreateCommand()
                                cmd.CommandText = batch
                                cmd.CommandTimeout = 600
                                cmd.ExecuteNonQuery()
                            End Using
                            ok += 1
                        Catch ex As Exception
                            If cn.State <> ConnectionState.Open Then
                                Console.Error.WriteLine(Path.GetFileName(f) & " batch " & n & ": connection lost: " & ex.Message)
                                Return failed + 1
                            End If
                            failed += 1
                            Dim firstLine = batch.Trim().Split({ControlChars.Lf}, 2)(0).Trim()
                            Console.Error.WriteLine(Path.GetFileName(f) & " batch " & n & " (" & firstLine & "): " & ex.Message)
                        End Try
                    Next
                    Console.WriteLine(Path.GetFileName(f) & ": " & ok & " batches loaded")
                Next
            End Using
            Return failed
        End Function

    End Module

End Namespace
