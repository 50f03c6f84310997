' Stands in for the EasyModbusTCP package, which is not served here: a small Modbus TCP client (unit 1,
' functions 3, 4, 6 and 16) with only the members ModbusView calls, under the package's public names.
Public Class ModbusClient

    Public Property IPAddress As String = "127.0.0.1"
    Public Property Port As Integer = 502

    Private Client As TcpClient
    Private TransactionId As Integer

    ''' <summary>
    ''' True from a successful Connect until Disconnect, or until the server closes the connection.
    ''' </summary>
    Public ReadOnly Property Connected As Boolean
        Get
            Return Client IsNot Nothing
        End Get
    End Property

    Public Sub Connect()
        Dim NewClient As New TcpClient With {.ReceiveTimeout = 1000}
        Dim Attempt = NewClient.BeginConnect(IPAddress, Port, Nothing, Nothing)
        If Not Attempt.AsyncWaitHandle.WaitOne(1000) Then
            NewClient.Close()
            Throw New TimeoutException("No answer from " & IPAddress & ":" & Port)
        End If
        NewClient.EndConnect(Attempt)
        Client = NewClient
    End Sub

    Public Sub Disconnect()
        If Client IsNot Nothing Then Client.Close()
        Client = Nothing
    End Sub

    Public Function ReadHoldingRegisters(startingAddress As Integer, quantity As Integer) As Integer()
        Return ReadRegisters(3, startingAddress, quantity)
    End Function

    Public Function ReadInputRegisters(startingAddress As Integer, quantity As Integer) As Integer()
        Return ReadRegisters(4, startingAddress, quantity)
    End Function

    Public Sub WriteSingleRegister(startingAddress As Integer, value As Integer)
        Dim Request = Words(startingAddress, value)
        Dim Reply = Send(6, Request)
        If Reply IsNot Nothing AndAlso Not Reply.SequenceEqual(Request) Then Throw New InvalidDataException("The reply does not match the request")
    End Sub

    Public Sub WriteMultipleRegisters(startingAddress As Integer, values As Integer())
        Dim Head = Words(startingAddress, values.Length)
        Dim Reply = Send(16, Head.Concat({CByte(values.Length * 2)}).Concat(Words(values)).ToArray())
        If Reply IsNot Nothing AndAlso Not Reply.SequenceEqual(Head) Then Throw New InvalidDataException("The reply does not match the request")
    End Sub

    ''' <summary>
    ''' Each register comes back as a signed 16-bit value; a closed connection gives no registers.
    ''' </summary>
    Private Function ReadRegisters(FunctionCode As Byte, StartingAddress As Integer, Quantity As Integer) As Integer()
        Dim Reply = Send(FunctionCode, Words(StartingAddress, Quantity))
        If Reply Is Nothing Then Return New Integer() {}
        If Reply.Length <> 1 + Quantity * 2 OrElse Reply(0) <> Quantity * 2 Then Throw New InvalidDataException("The reply does not match the request")
        Dim Registers(Quantity - 1) As Integer
        For Index = 0 To Quantity - 1
            Dim Word = Reply(1 + Index * 2) * 256 + Reply(2 + Index * 2)
            Registers(Index) = If(Word > 32767, Word - 65536, Word)
        Next
        Return Registers
    End Function

    ''' <summary>
    ''' Sends one request and returns the reply's data after its function code, or Nothing when the
    ''' connection is closed, which leaves the client disconnected.
    ''' </summary>
    Private Function Send(FunctionCode As Byte, Data As Byte()) As Byte()
        If Client Is Nothing Then Return Nothing
        TransactionId = (TransactionId + 1) And &HFFFF
        Dim Frame = Words(TransactionId, 0, Data.Length + 2).Concat({CByte(1), FunctionCode}).Concat(Data).ToArray()
        Dim Header, Pdu As Byte()
        Try
            Dim Stream = Client.GetStream()
            Stream.Write(Frame, 0, Frame.Length)
            Header = ReadExactly(Stream, 7)
            Dim Length = Header(4) * 256 + Header(5)
            If Header(0) * 256 + Header(1) <> TransactionId OrElse Header(2) <> 0 OrElse Header(3) <> 0 OrElse Length < 2 Then Throw New InvalidDataException("The reply does not match the request")
            Pdu = ReadExactly(Stream, Length - 1)
        Catch Ex As Exception When TypeOf Ex Is IOException OrElse TypeOf Ex Is InvalidOperationException
            Disconnect()
            Return Nothing
        End Try
        If Pdu(0) = (FunctionCode Or &H80) Then Throw New InvalidDataException("Modbus exception code " & Pdu(1))
        If Pdu(0) <> FunctionCode Then Throw New InvalidDataException("The reply does not match the request")
        Return Pdu.Skip(1).ToArray()
    End Function

    Private Shared Function ReadExactly(Stream As NetworkStream, Count As Integer) As Byte()
        Dim Buffer(Count - 1) As Byte
        Dim Done = 0
        While Done < Count
            Dim Got = Stream.Read(Buffer, Done, Count - Done)
            If Got = 0 Then Throw New IOException("The connection is closed")
            Done += Got
        End While
        Return Buffer
    End Function

    ''' <summary>
    ''' Each value's low 16 bits, high byte first.
    ''' </summary>
    Private Shared Function Words(ParamArray Values As Integer()) As Byte()
        Return Values.SelectMany(Function(Value) New Byte() {CByte((Value >> 8) And &HFF), CByte(Value And &HFF)}).ToArray()
    End Function

End Class
