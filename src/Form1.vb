''' <summary>
''' Finds a responding port through PSBOXIO in WPSDLL32.DLL, then reads a value from it. The click
''' handler tries ports 0, 1 and 5 with no = 0 and passes the first port that qualifies to
''' Check_box. Check_box calls again with no = 1 and shows dat in hex, or else the return code. Both
''' methods share the form's fields and reset them before calling.
''' </summary>
Public Class Form1

    Public Declare Function PSBOXIO Lib "WPSDLL32.DLL" (ByVal did As Int32, _
                ByVal comp As Int32, _
                ByVal area As Int32, _
                ByVal no As Int32, _
                ByVal id As Int32, _
                ByVal PortNo As Int32, _
                ByVal sw As Int32, ByRef dat As Int32) As Int32


    Private did As Int32
    Private comp As Int32
    Private area As Int32
    Private no As Int32
    Private id As Int32
    Private sw As Int32
    Private PortNo As Int32
    Private ret As Int32
    Private dat As Int32
    Private Sub btnCheckPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckPort.Click
        no = 0
        ret = 0
        did = &HD05
        comp = &H115B
        area = &H1234
        sw = 0
        id = 0
        dat = 0
        Try
            Dim i As Int32
            For i = 0 To 2
                If i = 2 Then
                    ' Setting i to 5 makes the third try use port 5; Next then moves i to 6, past
                    ' the limit of 2, so the loop ends after three calls.
                    i = 5
                End If
                ret = PSBOXIO(did, comp, area, no, id, i, sw, dat)
                ' A return of 0, or 2 through 5, counts as a found port; after three misses the
                ' last code is shown.
                If ret = 0 Or (ret >= 2 And ret <= 5) Then
                    Check_box(i)
                    Exit Sub
                End If
            Next i
            MessageBox.Show(ret)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub Check_box(ByVal PortNo As Object)
        did = &HD05
        comp = &H115B
        area = &H1234
        sw = 0
        dat = 0
        no = 1
        id = 0
        ret = 0
        dat = 0

        Try
            ' dat is passed ByRef, so it holds the value read back by the call.
            ret = PSBOXIO(did, comp, area, no, id, PortNo, sw, dat)

            If ret = 0 Then
                MessageBox.Show(Hex(dat))
            Else
                MessageBox.Show(ret)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


End Class
