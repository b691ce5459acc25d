' Unit tests for the utilities library: message bus filtering and deferred delivery, writing the
' log and reading it back, Encryption round trips with the default key and with a given key, and
' the summary texts JobResult builds from its counters. Each test builds its own objects, except
' the log test, which initializes the shared Log.Instance.
Imports System.Security.Cryptography
Imports System.Threading
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus
Imports Xunit

Public Class MessageBusTests
    <Fact>
    Public Sub FilteredReceiverGetsOnlyTakenMessagesFromOtherRolesInOrderOnDelivery()
        Dim Received As New List(Of cMessage)
        Dim DeliveryThread As Integer = -1
        ' The receiver's role is BusTest, so a cSender created with that role counts as its own
        ' sender.
        Dim Receiver As New cReceiver("BusTest")
        AddHandler Receiver.MessageReceived, Sub(m)
                                                 Received.Add(m)
                                                 DeliveryThread = Thread.CurrentThread.ManagedThreadId
                                             End Sub
        ' The And_Not part drops every message whose sender role is BusTest, so the message sent
        ' through Own never arrives.
        Receiver.Filter = New cTypeEquals(CStr(7)).And_Not(New cRoleEquals("BusTest"))
        Receiver.Filter.FilterName = "BusTest   "
        Receiver.Connect()
        ' The receiver connects twice; the exact two-item list asserted below shows that this
        ' delivers no message twice.
        Receiver.Connect()
        Try
            Dim Other As New cSender("Other")
            Dim Own As New cSender("BusTest")
            Other.SendMessage(New StatusMessage("first"))
            Other.SendMessage(New InformationMessage(Guid.Empty, "not a status", "Info"))
            Own.SendMessage(New StatusMessage("own"))
            Other.SendMessage(New StatusMessage("second"))
            ' Sending only queues the messages: the handler sees nothing until
            ' DeliverWaitingMessages is called.
            Assert.Empty(Received)

            ' Delivery runs on the calling thread and in send order, as the ordered list and the
            ' thread id check below expect.
            Receiver.DeliverWaitingMessages()

            Assert.Equal({"first", "second"}, Received.Select(Function(m) CType(m, StatusMessage).Status))
            Assert.Equal("Other", Received(0).SenderRole)
            Assert.Equal(Thread.CurrentThread.ManagedThreadId, DeliveryThread)
        Finally
            Receiver.Disconnect()
        End Try
    End Sub
End Class

Public Class LogTests
    <Fact>
    Public Sub LoggedErrorIsReadBackByParseLog()
        Log.Instance.InitializeLog("UtilitiesTests", True)
        Dim JobID = Guid.NewGuid
        ' The message contains a line break, so the read-back checks that ParseLog keeps a
        ' multi-line entry whole.
        Log.Instance.Log(New InvalidOperationException("Disk full" & vbCrLf & "on drive"), "Export", JobID)
        ' This entry is logged under a different job ID, so filtering by JobID must leave it out
        ' and Rows.Count stays 1.
        Log.Instance.Log("Other job", "Export", Guid.NewGuid, TraceEventType.Information, False)

        Dim Rows = Log.Instance.ParseLog(False, JobID, 1).Tables("Log").Rows

        Assert.Equal(1, Rows.Count)
        Assert.Equal("Export", Rows(0)("LogTitle"))
        Assert.Contains("Disk full" & vbCrLf & "on drive", CStr(Rows(0)("LogMessage")))
        Assert.True(IO.File.Exists(Log.Instance.FullLogFileName))
    End Sub
End Class

Public Class EncryptionTests
    <Fact>
    Public Sub RoundTripsAndFailsWithAnotherKey()
        Dim Key = Text.Encoding.Unicode.GetBytes("my job key")
        ' The key is built from UTF-16 bytes, and the plaintext holds a non-ASCII letter and a
        ' pipe, so the round trip checks that both survive.
        Dim Secret = (New Encryption(Key)).Encrypt("pässword|1")

        Assert.NotEqual("pässword|1", Secret)
        Assert.Equal("pässword|1", (New Encryption(Key)).Decrypt(Secret))
        ' Two separate parameterless instances agree, so the default key does not vary from one
        ' instance to the next.
        Assert.Equal("abc", (New Encryption).Decrypt((New Encryption).Encrypt("abc")))
        Assert.Matches("^[0-9A-F]+$", (New Encryption(Key)).EncryptToHex("abc"))
        ' A text encrypted with the given key must not decrypt under the default key; the
        ' decryption throws instead of returning text.
        Assert.Throws(Of CryptographicException)(Function() (New Encryption).Decrypt(Secret))
    End Sub
End Class

Public Class JobResultTests
    <Fact>
    Public Sub DownloadMessage()
        Dim Result As New JobResult(Guid.NewGuid, SharedConstants.JobType.DownloadSubmission, False)
        Result.SubmissionCount = 3
        ' Two downloads against a SubmissionCount of 3 give "2 of 3", and the single export gives
        ' "1 submission(s) exported"; the leading space and the double space belong to the
        ' expected text.
        Result.IncrementSubmissionDownloadCount()
        Result.IncrementSubmissionDownloadCount()
        Result.IncrementSubmissionExport()

        Assert.Equal("Job completed", Result.Title)
        Assert.Equal(" 2 of 3 submission(s) downloaded.  1 submission(s) exported. ", Result.Message)
    End Sub

    <Fact>
    Public Sub UploadMessage()
        Dim Result As New JobResult(Guid.NewGuid, SharedConstants.JobType.UploadFile, False)
        Result.IncrementRecordExport()
        Result.IncrementRecordExport()
        ' One submission error is enough to turn the title to "Job failed", even though two
        ' records were counted as uploaded.
        Result.AddSubmissionError("Bad row")

        Assert.Equal("Job failed", Result.Title)
        Assert.Equal(" 2 record(s) uploaded. 1 record(s) failed. ", Result.Message)
    End Sub
End Class
