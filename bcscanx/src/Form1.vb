''' <summary>
''' Handles scan requests from the buttons and stores each barcode that s reports through its
''' Decoded event, with its x, y, w, h values and text, in results. Button1 sets resultCount to zero
''' before calling s.Scan, so each scan writes from slot 0 over older entries without shrinking the
''' array. Button2 loads a file chosen in the dialog into s, and Button3 shows s.ScanPDF417 in a
''' message box.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Holds the results, 101 slots at first and more when a scan finds more; resultCount counts the filled slots and is the next free index.
    ''' </summary>
    Private results(100) As BarcodeResult
    Private resultCount&
    Structure BarcodeResult
        Dim x, y, w, h As Long
        Dim barcodeData As String
    End Structure

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        s.Load("..\..\..\test.png")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        resultCount = 0
        s.Scan()
        s.Refresh()
    End Sub

    Private Sub s_Decoded(ByVal sender As Object, ByVal e As AxBARCODESCANXLib._DBarcodeScanXEvents_DecodedEvent) Handles s.Decoded
        log.Text &= vbNewLine & "decoded: " & e.barcodeData
        ' The array grows one slot at a time once full: at resultCount 101, UBound is 100, so it
        ' is resized to results(101) and keeps its old entries.
        If resultCount > UBound(results) Then ReDim Preserve results(resultCount)
        results(resultCount).x = e.x
        results(resultCount).y = e.y
        results(resultCount).w = e.w
        results(resultCount).h = e.h
        results(resultCount).barcodeData = e.barcodeData
        resultCount += 1
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            s.Load(OpenFileDialog1.FileName)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MsgBox(s.ScanPDF417)
    End Sub
End Class
