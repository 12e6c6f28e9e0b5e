Public Class Form1
    ''' <summary>
    ''' Holds the results, 101 slots at first and more when a scan finds more; ac counts the filled slots and is the next free index.
    ''' </summary>
    Private a(100) As Obj
    Private ac&
    Structure Obj
        Dim x, y, w, h As Long
        Dim str As String
    End Structure

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Relative path, resolved against the current working directory.
        s.Load("..\..\..\test.png")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Restart at slot 0 so this scan's results overwrite the previous ones.
        ac = 0
        Dim result = s.Scan
        s.Refresh()
    End Sub

    Private Sub s_Decoded(ByVal sender As Object, ByVal e As AxBARCODESCANXLib._DBarcodeScanXEvents_DecodedEvent) Handles s.Decoded
        log.Text &= vbNewLine & "decoded: " & e.barcodeData
        If ac > UBound(a) Then ReDim Preserve a(ac)
        a(ac).x = e.x
        a(ac).y = e.y
        a(ac).w = e.w
        a(ac).h = e.h
        a(ac).str = e.barcodeData
        ac += 1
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
