' Stands in for the CNC controller: a plain Modbus TCP server on 127.0.0.1 that serves one client after
' another with input registers 0-110 and holding registers 0-34 (functions 3, 4, 6 and 16).
' Usage: Controller PORT [REGISTER-FILE], each line of the file "input ADDRESS VALUE" or
' "holding ADDRESS VALUE"; registers it does not name are 0.
Module Controller

    Private ReadOnly InputRegisters(110) As Integer
    Private ReadOnly HoldingRegisters(34) As Integer

    Sub Main(Args As String())
        If Args.Length > 1 Then
            For Each Line In File.ReadAllLines(Args(1))
                Dim Fields = Line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                If Fields.Length < 3 Then Continue For
                If Fields(0) = "input" Then InputRegisters(CInt(Fields(1))) = CInt(Fields(2)) And &HFFFF
                If Fields(0) = "holding" Then HoldingRegisters(CInt(Fields(1))) = CInt(Fields(2)) And &HFFFF
            Next
        End If
        Dim Listener As New TcpListener(IPAddress.Loopback, CInt(Args(0)))
        Listener.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & Args(0))
        Do
            Using Client = Listener.AcceptTcpClient()
                Try
                    Serve(Client.GetStream())
                Catch Ex As Exception
                    Console.WriteLine("Client dropped: " & Ex.Message)
                End Try
            End Using
        Loop
    End Sub

    ''' <summary>
    ''' Answers one request after another until the client closes the connection.
    ''' </summary>
    Private Sub Serve(Stream As NetworkStream)
        Do
            Dim Header = ReadExactly(Stream, 7)
            If Header Is Nothing Then Exit Sub
            Dim Pdu = ReadExactly(Stream, Header(4) * 256 + Header(5) - 1)
            If Pdu Is Nothing Then Exit Sub
            Dim Reply = Answer(Pdu)
            Dim Frame = Header.Take(4).Concat(Word(Reply.Length + 1)).Concat({Header(6)}).Concat(Reply).ToArray()
            Stream.Write(Frame, 0, Frame.Length)
        Loop
    End Sub

    Private Function Answer(Pdu As Byte()) As Byte()
        Dim FunctionCode = Pdu(0)
        If FunctionCode <> 3 AndAlso FunctionCode <> 4 AndAlso FunctionCode <> 6 AndAlso FunctionCode <> 16 Then Return {CByte(FunctionCode Or &H80), CByte(1)}
        Dim Table = If(FunctionCode = 4, InputRegisters, HoldingRegisters)
        Dim Address = WordAt(Pdu, 1)
        Dim Quantity = If(FunctionCode = 6, 1, WordAt(Pdu, 3))
        ' Function 16 gets the same 125-register cap as the reads, while the Modbus standard
        ' allows at most 123 registers in one write, and the byte count at Pdu(5) is never checked
        ' against Quantity.
        If Quantity < 1 OrElse Quantity > 125 OrElse Address + Quantity > Table.Length Then Return {CByte(FunctionCode Or &H80), CByte(2)}
        Select Case FunctionCode
            Case 3, 4
                Return {FunctionCode, CByte(Quantity * 2)}.Concat(Table.Skip(Address).Take(Quantity).SelectMany(AddressOf Word)).ToArray()
            Case 6
                Table(Address) = WordAt(Pdu, 3)
                Return Pdu
            Case Else
                For Index = 0 To Quantity - 1
                    Table(Address + Index) = WordAt(Pdu, 6 + Index * 2)
                Next
                Return Pdu.Take(5).ToArray()
        End Select
    End Function

    Private Function ReadExactly(Stream As NetworkStream, Count As Integer) As Byte()
        Dim Buffer(Count - 1) As Byte
        Dim Done = 0
        While Done < Count
            Dim Got = Stream.Read(Buffer, Done, Count - Done)
            If Got = 0 Then Return Nothing
            Done += Got
        End While
        Return Buffer
    End Function

    Private Function WordAt(Data As Byte(), Index As Integer) As Integer
        Return Data(Index) * 256 + Data(Index + 1)
    End Function

    Private Function Word(Value As Integer) As Byte()
        Return {CByte((Value >> 8) And &HFF), CByte(Value And &HFF)}
    End Function

End Module
