' Prepares and tears down the Windows 10 lab screen. On load it records the application folder and
' hides every lab-specific input. It then sizes the form, loads its image and reveals only the
' text box and OK button that the current lab subtype needs, positioning them for that subtype.
' Answers are fetched last, after the controls are set up. The shared flag gblnsim3clk is cleared
' only when the user closes the form.
Partial Public Class frmwindows10labs
    Inherits System.Windows.Forms.Form


    Private Sub frmwindows10labs_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closes started by anything other than the user, such as application exit or system
        ' shutdown, leave gblnsim3clk unchanged.
        If e.CloseReason = CloseReason.UserClosing Then
            gblnsim3clk = False
        End If
    End Sub

    Private Sub check_ansfor_controlpanellabs()

    End Sub
    Private Sub update_labanswerstable()
    End Sub
    Private Sub update_labanswerstable_notcompleted()
    End Sub
    Private Function fetch_profindex()
    End Function
    Private Sub frmwindows10labs_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        strlocapath = My.Application.Info.DirectoryPath
        ' Hiding must come before the subtype check, so that only the matching subtype's controls
        ' end up visible.
        vis_inviscontrols()
        Me.TopMost = True
        intsublabind = 1
        fetch_formsize()
        fetchimage()
        procto_loadimage()

        Dim strlabsubtype As String
        strlabsubtype = fetch_labsubtype_text()
        ' Any other subtype, or an empty one, matches neither branch, so txtsearch, txtusername
        ' and butok stay hidden.
        If strlabsubtype = "ntfs" Or strlabsubtype = "ugraphic" Then

            txtsearch.Visible = True
            butok.Visible = True
            fetch_coordinates_for_ntfsandgraphiccard(strlabsubtype)

        ElseIf strlabsubtype = "mtcreateteam" Or strlabsubtype = "mtjointeam" Then

            txtusername.Visible = True
            butok.Visible = True
            fetch_coordinates_for_mtcreatejointeam(strlabsubtype)

        End If

        fetch_ansfromfile_forcplabs()

    End Sub

    Private Sub fetch_ansfromfile_forcplabs()
    End Sub
    ''' <summary>
    ''' Restores the reset state on every load, including clearing strteamname and setting the
    ''' location-service label back to "OFF".
    ''' </summary>
    Private Sub vis_inviscontrols()

        lblendisable.Visible = False
        txtsearch.Visible = False
        butapply.Visible = False
        cborefreshrate.Visible = False
        cboscreen1.Visible = False
        cboscreen2.Visible = False
        cbosleep1.Visible = False
        cbosleep2.Visible = False
        txtusername.Visible = False
        txtpassword.Visible = False
        txtrpassword.Visible = False
        txtpasswordhint.Visible = False
        butuac.Visible = False
        picuac.Visible = False
        butchangeacttype.Visible = False
        butremove.Visible = False
        cboacctype.Visible = False
        lbltest.Visible = False
        lblacctype.Visible = False
        cbodrive.Visible = False
        lbldrive.Visible = False
        rdobitlocker1.Visible = False
        rdobitlocker2.Visible = False
        chkuserpass.Visible = False
        butnext.Visible = False
        butnext1.Visible = False
        lblbitlocker1.Visible = False
        lblbitlocker2.Visible = False
        lblbitlocker3.Visible = False
        butok.Visible = False
        txtnewvlume.Visible = False
        lblteam1.Visible = False
        lblteam2.Visible = False
        strteamname = ""
        panellocationservice.Visible = False
        panelsceenrsaver.Visible = False
        lbllocationservice.Visible = False
        lbllocserv2.Text = "OFF"
        piclocserv.Tag = My.Application.Info.DirectoryPath & "\img2_locserv.jpg"
        paneluninstall.Visible = False
        cboautoupdate.Visible = False

    End Sub

End Class
