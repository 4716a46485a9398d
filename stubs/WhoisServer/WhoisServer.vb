' Stand-in for a WHOIS server (RFC 3912), which the Domain WhoIs page asks on TCP port 43: it listens on
' 127.0.0.1:43, reads a query (a domain name ended by CR LF) and answers with that domain's record in its
' records file (WhoisRecords.txt beside it, or the file given as its argument), or with "No match", then
' closes the connection. A record is a block of lines beginning "Domain Name: <domain>", ended by a blank
' line. It ends at once when the port is taken (a server already answers there).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module WhoisServer

    Sub Main(ByVal args() As String)
        Dim records As String = If(args.Length > 0, args(0), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WhoisRecords.txt"))
        Dim listener As New TcpListener(IPAddress.Loopback, 43)
        Try
            listener.Start()
        Catch ex As SocketException
            Console.Error.WriteLine("WhoisServer: port 43 of 127.0.0.1 is taken (" & ex.Message & ")")
            Return
        End Try
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                ' A query that never ends (no CR LF) is dropped after a while, as real servers do.
                client.ReceiveTimeout = 10000
                Try
                    Dim stream As NetworkStream = client.GetStream()
                    Dim query As String = New StreamReader(stream, Encoding.ASCII).ReadLine()
                    If query IsNot Nothing Then
                        Dim reply() As Byte = Encoding.ASCII.GetBytes(Answer(records, query))
                        stream.Write(reply, 0, reply.Length)
                    End If
                Catch ex As IOException
                End Try
            End Using
        Loop
    End Sub

    ''' <summary>The record of the domain queried (read anew from the file), or a "No match" line.</summary>
    Function Answer(ByVal records As String, ByVal query As String) As String
        Dim lines() As String = File.ReadAllLines(records)
        For i As Integer = 0 To lines.Length - 1
            If String.Equals(lines(i).Trim(), "Domain Name: " & query.Trim(), StringComparison.OrdinalIgnoreCase) Then
                Dim record As New StringBuilder
                Do While i < lines.Length AndAlso lines(i).Trim() <> ""
                    record.Append(lines(i)).Append(vbCrLf)
                    i += 1
                Loop
                Return record.ToString()
            End If
        Next
        Return "No match for """ & query.Trim() & """." & vbCrLf
    End Function
End Module
