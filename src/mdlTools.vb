''' <summary>
''' Gates the program on an activation key. It reads Keyfile.dat next to the executable and joins
''' the last 10 characters of the processor and motherboard IDs. It encrypts that string with
''' mdlENCDEC and compares it with the file's value. A match sets criticalvalue to 3.14159;
''' otherwise it sets 0.01 and exits.
''' </summary>
Module mdlTools
    Public criticalvalue As Double = 0.01
    Public Sub initialPro()
        ' Any runtime error, such as a missing key file, jumps to label 1, which takes the same
        ' exit path as a mismatch.
        On Error GoTo 1
        Dim KeyFile As String
        Dim fileKey As String = Application.StartupPath & "\Keyfile.dat"
        Dim outID As String
        Dim CodeN As String
        FileOpen(1, fileKey, OpenMode.Input)
        Input(1, KeyFile)
        FileClose(1)

        Dim ProcessorId As String
        Dim MotherboardID As String
        ProcessorId = clsComputerInfo.GetProcessorId()
        ProcessorId = Right(ProcessorId, 10)
        MotherboardID = clsComputerInfo.GetMotherBoardID()
        MotherboardID = Right(MotherboardID, 10)
        outID = (ProcessorId & MotherboardID)

        Dim objENCDEC As New mdlENCDEC("ENCRYPTION_KEY_PLACEHOLDER")
        CodeN = objENCDEC.EncryptData(outID)
        If CodeN <> KeyFile Then
            criticalvalue = 0.01
            MsgBox("This software has not been activated!", MsgBoxStyle.Critical, "NonPAS")
            Application.Exit()
            Application.ExitThread()
        Else
            criticalvalue = 3.14159
        End If
        Exit Sub
1:
        criticalvalue = 0.01
        MsgBox("This software has not been activated!", MsgBoxStyle.Critical, "NonPAS")
        Application.Exit()
        Application.ExitThread()
    End Sub
End Module
