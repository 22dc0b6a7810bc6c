' Loads an explanation from an OLE DB database into txtFlash when the form opens. The shared
' lab_type value picks the query: DTI1 reads the image-type table by lab_ind and the constructor's
' id as SubQID, while the match types read labex_expln by lab_ind alone.
Imports System.Data.Oledb
Imports Microsoft.Win32
Public Class frmflashcard

    ''' <summary>
    ''' Holds the id passed to the constructor, used only as SubQID in the DTI1 query.
    ''' </summary>
    Dim inttmpval As Integer
    
    Sub New(ByVal inttnpid As Integer)
        InitializeComponent()
        inttmpval = inttnpid
    End Sub
    Private Sub frmflashcard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        fetchexplanation()
        ' Moves the caret to the start so the loaded text shows from its beginning.
        txtFlash.SelectionStart() = 0
    End Sub
    Private Sub fetchexplanation()
        ' A lab_type matching no case runs no query and leaves txtFlash unchanged.
        Select Case lab_type
            Case "DTI1"
                fetchexplnfor_imagetyp1ques()
            Case "DTI", "DTM", "DTM1", "HS", "DTMI"
                fetchexplanationfor_matchtypeques()
        End Select

    End Sub
    Private Sub fetchexplanationfor_matchtypeques()
        Dim cmdfetchExpln As New OleDbCommand("SELECT labexpln FROM labex_expln where labind = ?", con)
        cmdfetchExpln.Parameters.AddWithValue("?", lab_ind)
        Dim dr_fetchExpln As OleDbDataReader
        dr_fetchExpln = cmdfetchExpln.ExecuteReader()
        If dr_fetchExpln.HasRows Then
            dr_fetchExpln.Read()
            ' Only the first row is read, and a DBNull column becomes an empty string.
            txtFlash.Text = Convert.ToString(dr_fetchExpln.Item(0))
        End If
        dr_fetchExpln.Close()

    End Sub
    Private Sub fetchexplnfor_imagetyp1ques()
        Dim cmdfetchExpln As New OleDbCommand("select Expln from DragNDrop_Imagetype1qus where Qid=? and SubQID=?", con)
        ' OLE DB binds ? markers by position, so Qid must be added before SubQID.
        cmdfetchExpln.Parameters.AddWithValue("?", lab_ind)
        cmdfetchExpln.Parameters.AddWithValue("?", inttmpval)
        Dim dr_fetchExpln As OleDbDataReader
        dr_fetchExpln = cmdfetchExpln.ExecuteReader()
        If dr_fetchExpln.HasRows Then
            dr_fetchExpln.Read()
            txtFlash.Text = Convert.ToString(dr_fetchExpln.Item(0))
        End If
        dr_fetchExpln.Close()

    End Sub
    Private Sub butclose_Click(sender As Object, e As EventArgs) Handles butclose.Click
        Me.Close()
        Me.Dispose(False)
    End Sub
End Class
