' Drives three click-through Windows 10 exercises on this form: the lock screen timeout,
' uninstalling an app and the update startup mode. Each checkfor_clkeddevname_ routine receives
' the name of the clicked hotspot. It then closes the form, advances intsublabind and reloads
' through fetch_formsize, fetchimage and procto_loadimage, or finishes the step by recording an
' answer string. For the lock screen and auto update steps, a fetch_coordinates_ routine places
' extra controls at positions read from netdgm_devcoord, then calls a fetch_ansfor_ routine that
' restores any answer already stored in tbl_sim1quesans for gintqid. Answers go through
' update_anstable only while gblnrevbutclk and gblnResOpen are both False.
Partial Public Class frmwindows10labs
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Dispatches a lock screen hotspot click; a name matching no branch does nothing.
    ''' </summary>
    Private Sub checkfor_clkeddevname_lockscreen(ByVal clkeddevname As String)
        Dim strstate As String = ""

        If clkeddevname = "scrsaver2" Or clkeddevname = "scrsaver4" Or clkeddevname = "scrsaver6" Or clkeddevname = "scrsaver10" Or _
            clkeddevname = "scrsaver11" Then
            ' Sleeps the UI thread for two seconds, so the form stays frozen on its current image
            ' before closing; the branches that advance the image pause the same way first.
            Threading.Thread.Sleep(2000)
            Me.Close()
        ElseIf clkeddevname = "scrsaver1" Or clkeddevname = "scrsaver3" Then
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "scrsaver5" Then
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            ' scrsaver5 advances like scrsaver1 and scrsaver3, then also lays out the screensaver
            ' controls and restores any saved answer.
            fetch_coordinates_for_screenlock()
        ElseIf clkeddevname = "scrsaver9" Then
            Dim lockvaltimeout As String = lblthreshold.Text
            Dim screensavstate As String

            If chkscrsaver.Checked = True Then
                screensavstate = "enabled"
            Else
                screensavstate = "disabled"
            End If

            ' Builds the answer as timeout, "#", state; for example, a threshold label of "5" with
            ' the box ticked gives "5#enabled", the format fetch_ansfor_screenlock splits back
            ' apart.
            strstate = lockvaltimeout & "#" & screensavstate
            ' Both flags must be False for the answer to be saved; otherwise the form still closes
            ' after the pause without writing anything.
            If gblnrevbutclk = False And gblnResOpen = False Then
                update_anstable(strstate)
            End If
            Threading.Thread.Sleep(2000)
            Me.Close()

        End If

    End Sub

    Private Sub fetch_coordinates_for_screenlock()
        Dim thumbleft, thumbtop, thumbheight, thumbwidth As Single

        ' The scrsaver7 row gives the screensaver panel position; only its left and top are
        ' applied.
        Dim cmdcolorcoord As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'" & _
                                                  " and devname='scrsaver7'", con)
        Dim rdrcolorcoo As OleDb.OleDbDataReader
        rdrcolorcoo = cmdcolorcoord.ExecuteReader
        ' With no matching row the coordinates stay 0, so the control lands at the form's top-left
        ' corner.
        If rdrcolorcoo.HasRows Then
            rdrcolorcoo.Read()
            thumbleft = CSng(rdrcolorcoo("CtlLeft"))
            thumbtop = CSng(rdrcolorcoo("CtlTop"))
            thumbheight = CSng(rdrcolorcoo("CtlHeight"))
            thumbwidth = CSng(rdrcolorcoo("CtlWidth"))
        End If
        rdrcolorcoo.Close()

        ' These defaults, with timeout controls disabled and the threshold reset to "1", hold
        ' unless fetch_ansfor_screenlock finds a saved answer.
        panelsceenrsaver.Visible = True
        panelsceenrsaver.BackColor = Color.White
        panelsceenrsaver.Left = thumbleft
        panelsceenrsaver.Top = thumbtop
        lblwait.Enabled = False
        panelscreenlock.Enabled = False
        lblminutes.Enabled = False
        lblthreshold.Text = "1"


        ' The scrsaver8 row places the apply button, which starts disabled.
        Dim cmdcolorcoord2 As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'" & _
                                                  " and devname='scrsaver8'", con)

        rdrcolorcoo = cmdcolorcoord2.ExecuteReader
        If rdrcolorcoo.HasRows Then
            rdrcolorcoo.Read()
            thumbleft = CSng(rdrcolorcoo("CtlLeft"))
            thumbtop = CSng(rdrcolorcoo("CtlTop"))
            thumbheight = CSng(rdrcolorcoo("CtlHeight"))
            thumbwidth = CSng(rdrcolorcoo("CtlWidth"))
        End If
        rdrcolorcoo.Close()

        butapply.Visible = True
        butapply.Enabled = False
        butapply.Left = thumbleft
        butapply.Top = thumbtop

        ' Must run after the defaults above, since it overwrites them from the stored answer.
        fetch_ansfor_screenlock()
    End Sub

    Private Sub fetch_ansfor_screenlock()
        Dim strans As String = ""
        Dim strstateresult As String = ""
        ' Only the first matching row is read, with column 4 holding the answer text.
        Dim cmdlock As New OleDb.OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid _
                                              & " and subqtype='w10'", con)
        Dim rdrlock As OleDb.OleDbDataReader
        rdrlock = cmdlock.ExecuteReader
        If rdrlock.HasRows Then
            rdrlock.Read()
            strans = CStr(rdrlock(4))
            strstateresult = CStr(rdrlock(6))
        End If
        rdrlock.Close()

        ' "NA" means no answer yet and restores the same defaults as the layout step.
        If strans <> "NA" Then
            Dim Namevalarray() As String = Split(strans, "#")
            ' Needs at least one "#"; an answer such as "5" without it leaves the layout defaults
            ' untouched, while "5#enabled" sets threshold 5 and enables the timeout controls and
            ' apply button.
            If UBound(Namevalarray) > 0 Then

                lblthreshold.Text = Namevalarray(0)
                ' Any second part other than "enabled" counts as disabled; the checkbox is not
                ' unticked in that case, so it keeps its current state.
                If Namevalarray(1) = "enabled" Then
                    chkscrsaver.Checked = True
                    Me.lblwait.Enabled = True
                    Me.panelscreenlock.Enabled = True
                    Me.lblminutes.Enabled = True
                    Me.butapply.Enabled = True
                Else
                    Me.lblwait.Enabled = False
                    Me.panelscreenlock.Enabled = False
                    Me.lblminutes.Enabled = False
                    lblthreshold.Text = Namevalarray(0)
                    butapply.Enabled = False
                End If
            End If
        Else
            Me.lblwait.Enabled = False
            Me.panelscreenlock.Enabled = False
            Me.lblminutes.Enabled = False
            lblthreshold.Text = "1"
            butapply.Enabled = False
        End If
    End Sub


    Private Sub checkfor_clkeddevname_uninstallapp(ByVal clkeddevname As String)
        ' Dispatches uninstall hotspot clicks; uninstallapp5 and uninstallapp6 show and hide the
        ' uninstall panel without leaving the step.
        If clkeddevname = "uninstallapp2" Or clkeddevname = "uninstallapp4" Or clkeddevname = "uninstallapp7" Then
            Threading.Thread.Sleep(2000)
            Me.Close()
        ElseIf clkeddevname = "uninstallapp1" Or clkeddevname = "uninstallapp3" Then
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "uninstallapp5" Then
            ' Fixed position, unlike the lock screen and update controls, which come from
            ' netdgm_devcoord.
            paneluninstall.Visible = True
            paneluninstall.Top = 536
            paneluninstall.Left = 600
        ElseIf clkeddevname = "uninstallapp6" Then
            paneluninstall.Visible = False

        End If
    End Sub

    Private Sub butuninstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butuninstall.Click
        Dim strstate As String = "uninstall"
        ' Recording follows the same flag rule as the other steps, but the form closes after two
        ' seconds either way.
        If gblnrevbutclk = False And gblnResOpen = False Then
            paneluninstall.Visible = False
            update_anstable(strstate)
        End If
        Threading.Thread.Sleep(2000)
        Me.Close()
    End Sub


    ''' <summary>
    ''' Dispatches update-setting hotspot clicks; autoupdate8 advances the image and then lays out
    ''' the combo box and apply button.
    ''' </summary>
    Private Sub checkfor_clkeddevname_autoupdate(ByVal clkeddevname As String)
        If clkeddevname = "autoupdate3" Or clkeddevname = "autoupdate5" Or clkeddevname = "autoupdate7" Or clkeddevname = "autoupdate9" Or clkeddevname = "autoupdate12" _
            Or clkeddevname = "autoupdate14" Then
            Threading.Thread.Sleep(2000)
            Me.Close()
        ElseIf clkeddevname = "autoupdate2" Or clkeddevname = "autoupdate4" Or clkeddevname = "autoupdate6" Or clkeddevname = "autoupdate1" Then
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "autoupdate8" Then
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            fetch_coordinates_for_autoupdate()
        ElseIf clkeddevname = "autoupdate11" Then
            ' The combo text itself is the answer, e.g. "Automatic (Delayed start)", matching the
            ' strings fetch_ansfor_autoupdate compares against.
            Dim strstate As String = cboautoupdate.Text
            If gblnrevbutclk = False And gblnResOpen = False Then
                update_anstable(strstate)
            End If
            Threading.Thread.Sleep(2000)
            Me.Close()
        End If
    End Sub

    Private Sub fetch_coordinates_for_autoupdate()
        Dim thumbleft, thumbtop, thumbheight, thumbwidth As Single

        Dim cmdcolorcoord As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'" & _
                                                  " and devname='autoupdate10'", con)
        Dim rdrcolorcoo As OleDb.OleDbDataReader
        rdrcolorcoo = cmdcolorcoord.ExecuteReader
        If rdrcolorcoo.HasRows Then
            rdrcolorcoo.Read()
            thumbleft = CSng(rdrcolorcoo("CtlLeft"))
            thumbtop = CSng(rdrcolorcoo("CtlTop"))
            thumbheight = CSng(rdrcolorcoo("CtlHeight"))
            thumbwidth = CSng(rdrcolorcoo("CtlWidth"))
        End If
        rdrcolorcoo.Close()

        cboautoupdate.Visible = True
        cboautoupdate.Left = thumbleft
        cboautoupdate.Top = thumbtop
        ' Setting index 0 raises SelectedIndexChanged when the index was different, which can
        ' enable the apply button; it is disabled again further down.
        cboautoupdate.SelectedIndex = 0


        Dim cmdcolorcoord2 As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'" & _
                                                  " and devname='autoupdate13'", con)

        rdrcolorcoo = cmdcolorcoord2.ExecuteReader
        If rdrcolorcoo.HasRows Then
            rdrcolorcoo.Read()
            thumbleft = CSng(rdrcolorcoo("CtlLeft"))
            thumbtop = CSng(rdrcolorcoo("CtlTop"))
            thumbheight = CSng(rdrcolorcoo("CtlHeight"))
            thumbwidth = CSng(rdrcolorcoo("CtlWidth"))
        End If
        rdrcolorcoo.Close()

        butapply.Visible = True
        ' Disabled after the combo default is set, so only a later index change, from a stored
        ' answer or the user, enables it.
        butapply.Enabled = False
        butapply.Left = thumbleft
        butapply.Top = thumbtop

        fetch_ansfor_autoupdate()
    End Sub

    Private Sub fetch_ansfor_autoupdate()
        Dim strans As String = ""
        Dim strstateresult As String = ""
        Dim cmdauto As New OleDb.OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid _
                                             & " and subqtype='w10'", con)
        Dim rdrauto As OleDb.OleDbDataReader
        rdrauto = cmdauto.ExecuteReader
        If rdrauto.HasRows Then
            rdrauto.Read()
            strans = CStr(rdrauto(4))
            strstateresult = CStr(rdrauto(6))
        End If
        rdrauto.Close()
        ' The mapping assumes the combo lists Manual, Automatic (Delayed start), Automatic,
        ' Disabled in that order; any other stored text, including "NA", keeps index 0. A stored
        ' "Automatic" moves to index 2 and can enable apply through SelectedIndexChanged, whereas
        ' "Manual" leaves the index unchanged, so apply stays disabled.
        If strans = "Manual" Then
            cboautoupdate.SelectedIndex = 0
        ElseIf strans = "Automatic (Delayed start)" Then
            cboautoupdate.SelectedIndex = 1
        ElseIf strans = "Automatic" Then
            cboautoupdate.SelectedIndex = 2
        ElseIf strans = "Disabled" Then
            cboautoupdate.SelectedIndex = 3
        End If
    End Sub

    ''' <summary>
    ''' Marks every typed character handled, so typing cannot edit the combo text and only list
    ''' selections change it.
    ''' </summary>
    Private Sub cboautoupdate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboautoupdate.KeyPress
        If e.KeyChar = Chr(Keys.Back) Then
            e.Handled = True
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Suppresses Delete too, which is not delivered to KeyPress.
    ''' </summary>
    Private Sub cboautoupdate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboautoupdate.KeyDown
        If e.KeyCode = Keys.Delete Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enables apply on any selection change, but only while the current lab subtype is
    ''' "autoupdate".
    ''' </summary>
    Private Sub cboautoupdate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboautoupdate.SelectedIndexChanged
        If fetch_labsubtype_text() = "autoupdate" Then
            butapply.Enabled = True
        End If
    End Sub


End Class
