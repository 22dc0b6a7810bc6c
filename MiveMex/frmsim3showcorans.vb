''' <summary>
''' Loads the image file names for question gintqid from tbl_sim1_expfilepath, skipping "NA" rows,
''' and resolves them against the application folder. It shows the first name in piccorans right
''' away. It then loads every name into the images list, which Timer1 cycles through every 1800 ms.
''' On closing, the timer is stopped and the shown and loaded images are disposed. Closing by the
''' user also clears TopMost, resets blnsim3showansclk and disposes the form.
''' </summary>
Public Class frmsim3showcorans
    Dim strlocpath As String
    Dim strcoransimagesarr() As String
    Dim intind As Integer
    Dim images As New List(Of Image)() ' List to store images
    Private Sub fetch_coransimage()
        Dim drexp As OleDb.OleDbDataReader, strimgname As String = ""
        Dim cmexp As New OleDb.OleDbCommand("select * from tbl_sim1_expfilepath where qid=?", con)
        cmexp.Parameters.AddWithValue("?", gintqid)
        drexp = cmexp.ExecuteReader
        Try
        While drexp.Read
            strimgname = drexp("coransimage")
            If strimgname <> "NA" Then
                ' Each name fills the current last slot and the array then grows by one, so it
                ' always ends in one empty slot; for example, two names leave UBound at 2.
                strcoransimagesarr(UBound(strcoransimagesarr)) = strimgname
                ReDim Preserve strcoransimagesarr(UBound(strcoransimagesarr) + 1)
            End If
        End While
        Finally
        drexp.Close()
        End Try
    End Sub

    Private Sub frmsim3showcorans_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        strlocpath = My.Application.Info.DirectoryPath
        Me.TopMost = True
        ReDim strcoransimagesarr(0)
        fetch_coransimage()
        ' With no names found this is the empty slot, so the open fails and the error box is
        ' shown.
        add_imgeto_picbox(strcoransimagesarr(0))
        procload_images()
    End Sub
    Private Sub procload_images()
        Dim strpath As String
        strpath = strlocpath
        Try

            ' Stops at UBound - 1 to skip the empty trailing slot; with no names the loop does not
            ' run.
            For i = 0 To UBound(strcoransimagesarr) - 1
                ' One missing file stops the rest from loading, and the timer never starts.
                images.Add(Image.FromFile(IO.Path.Combine(strpath, strcoransimagesarr(i))))
            Next
            Timer1.Interval = 1800
            Timer1.Start()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Image missing error")
        End Try

    End Sub
    Private Sub add_imgeto_picbox(ByVal strimgpath As String)
        Try

            Dim img As Image
            Using stream As System.IO.Stream = System.IO.File.OpenRead(strlocpath & "\" & strimgpath)
                Using imgtmp As Image = Image.FromStream(stream)
                    ' Copying into a new Bitmap lets the stream close; this copy is not in images,
                    ' so closing disposes it separately.
                    img = New Bitmap(imgtmp)
                End Using
            End Using
            piccorans.Image = img

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Image missing error")
        End Try
        
    End Sub

    Private Sub Panel1_MouseEnter(sender As Object, e As EventArgs) Handles Panel1.MouseEnter
        Panel1.Focus()
    End Sub

    Private Sub Panel1_MouseWheel(sender As Object, e As MouseEventArgs) Handles Panel1.MouseWheel
        If e.Delta > 0 Then
            ' Each wheel event moves 2 units whatever its delta, clamped to the scroll range.
            If Panel1.VerticalScroll.Value - 2 >= Panel1.VerticalScroll.Minimum Then
                Panel1.VerticalScroll.Value -= 2
            Else
                Panel1.VerticalScroll.Value = Panel1.VerticalScroll.Minimum
            End If
        Else
            If Panel1.VerticalScroll.Value + 2 <= Panel1.VerticalScroll.Maximum Then
                Panel1.VerticalScroll.Value += 2
            Else
                Panel1.VerticalScroll.Value = Panel1.VerticalScroll.Maximum
            End If

        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If images.Count > 0 Then
            ' Wraps the index, so three images show as 0, 1, 2, 0 and so on.
            If intind >= images.Count Then
                intind = 0
            End If
            piccorans.Image = images(intind)
            intind += 1
        End If
    End Sub

    
    Private Sub frmsim3showcorans_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Timer1.Stop()
        Dim imgshown As Image = piccorans.Image
        piccorans.Image = Nothing
        ' Skips images held in the list, since the loop below disposes those.
        If imgshown IsNot Nothing AndAlso Not images.Contains(imgshown) Then
            imgshown.Dispose()
        End If
        For Each imgitem As Image In images
            imgitem.Dispose()
        Next
        If e.CloseReason = CloseReason.UserClosing Then
            Me.TopMost = False
            blnsim3showansclk = False
            Me.Dispose()
        End If
    End Sub

    Private Sub butclose_Click(sender As Object, e As EventArgs) Handles butclose.Click
        Me.Close()
    End Sub
End Class
