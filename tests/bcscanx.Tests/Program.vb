' Tests of Form1's jobs, run from the program's folder (bcscanx/src/bin/Debug/net48) so
' that Form1_Load finds test.png at ..\..\..\test.png, as when the program starts.
Module Program
    Private passed, failed As Integer

    ''' <summary>
    ''' Windows Forms and the scanner control are created on this thread, so it must be
    ''' single-threaded apartment.
    ''' </summary>
    <STAThread>
    Function Main() As Integer
        Run("Form1 loads test.png and Decode logs each barcode; a second Decode refills from slot 0 and keeps more than 101",
            Sub()
                Using form As New bcscanx.Form1()
                    form.Show()
                    Application.DoEvents()
                    Dim scanner = CType(form.Controls("s"), AxBARCODESCANXLib.AxBarcodeScanX)
                    Check(form.Text = "BarcodeScanX sample" AndAlso scanner.ImageWidth() > 0, "titled, test.png shown")
                    Dim decodeButton = CType(form.Controls("Button1"), Button)
                    decodeButton.PerformClick()
                    Dim lines = form.Controls("log").Text.Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries)
                    ' "decoded: " is 9 characters, so each of the two lines must carry some
                    ' barcode text after the prefix.
                    Check(lines.Length = 2 AndAlso lines.All(Function(l) l.StartsWith("decoded: ") AndAlso l.Length > 9), "log: " & String.Join("|", lines))
                    decodeButton.PerformClick()
                    Dim slotsField = GetType(bcscanx.Form1).GetField("results", BindingFlags.Instance Or BindingFlags.NonPublic)
                    Dim slots = slotsField.GetValue(form)
                    Dim count = GetType(bcscanx.Form1).GetField("resultCount", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)
                    ' A second click must restart at slot 0: two results give a count of 2, where
                    ' appending would give 4.
                    Check(count = 2, count & " slots filled")
                    Check(lines.Contains("decoded: " & slots(0).barcodeData) AndAlso slots(0).w > 0 AndAlso slots(0).h > 0, "slot 0 holds a result")
                    ' The control's event sink is taken from the wrapper so the test can raise
                    ' Decoded itself, as the control would while scanning.
                    Dim sink = CType(GetType(AxBARCODESCANXLib.AxBarcodeScanX).GetField("eventMulticaster", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(scanner), BARCODESCANXLib._DBarcodeScanXEvents)
                    For i = 1 To 101
                        sink.Decoded(0, "code " & i, i, i, 10, 10)
                    Next
                    ' The field is read again because the form may have replaced the array while
                    ' storing the extra results.
                    slots = slotsField.GetValue(form)
                    ' With slots 0 and 1 already filled, codes 1 to 101 land in slots 2 to 102, so
                    ' slot 102 holds "code 101".
                    Check(slots(102).barcodeData = "code 101", "a scan of more than 101 codes keeps them all")
                End Using
            End Sub)
        Run("the form's control decodes the PDF417 of test.png",
            Sub()
                Using form As New bcscanx.Form1()
                    form.Show()
                    Application.DoEvents()
                    Dim pdf417 As String = CType(form.Controls("s"), AxBARCODESCANXLib.AxBarcodeScanX).ScanPDF417()
                    ' The PDF417 result must be non-empty and a single line.
                    Check(pdf417.Length > 0 AndAlso Not pdf417.Contains(vbLf), "PDF417 text: " & pdf417)
                End Using
            End Sub)
        Console.WriteLine("{0} passed, {1} failed", passed, failed)
        ' The exit code is 1 if any test failed, otherwise 0.
        Return If(failed = 0, 0, 1)
    End Function

    Private Sub Run(name As String, test As Action)
        Try
            ' An exception from any test is caught below, so a failing test is counted and the
            ' remaining tests still run.
            test()
            passed += 1
            Console.WriteLine("PASS " & name)
        Catch e As Exception
            failed += 1
            Console.WriteLine("FAIL " & name & ": " & e.ToString())
        End Try
    End Sub

    Private Sub Check(condition As Boolean, what As String)
        ' The thrown message reaches Run's FAIL line.
        If Not condition Then Throw New Exception("check failed: " & what)
    End Sub
End Module
