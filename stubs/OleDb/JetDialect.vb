' Stand-in for the Access/Jet OleDb provider: the project's Jet SQL runs as SQLite through
' Mono.Data.Sqlite (Debian libmono-sqlite4.0-cil) over the system libsqlite3.
' This file: the Jet-to-SQLite rewrite of the SQL text and parameter values, and the .NET type
' each declared SQLite column type reads back as.
Option Strict On

Imports System.Globalization
Imports System.Text

Namespace Global.System.Data.OleDb

    ''' <summary>The Jet habits of the project's SQL, rewritten for SQLite.</summary>
    Friend NotInheritable Class JetDialect

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Rewrites one Jet statement for SQLite. Quoted text ('..', "..", [..]) is copied as it
        ''' is; in the rest:
        ''' - bare yes/true become 1 and no/false become 0 (any case, whole words only);
        ''' - "delete * from" loses its star;
        ''' - a number glued to a word ("QID=5and") gets a space ("5 and").
        ''' "?" placeholders, "=Null" in a SET, mixed-case names and [brackets] are SQLite as well.
        ''' </summary>
        Public Shared Function ToSqlite(strjet As String) As String
            If strjet Is Nothing Then Return ""
            Dim sb As New StringBuilder(strjet.Length + 8)
            Dim intpos As Integer = 0
            Dim chrprev As Char = " "c   ' the last character written that is not a space
            Do While intpos < strjet.Length
                Dim chr As Char = strjet(intpos)
                If chr = "'"c OrElse chr = """"c OrElse chr = "["c Then
                    Dim intend As Integer = EndOfQuoted(strjet, intpos)
                    sb.Append(strjet, intpos, intend - intpos)
                    intpos = intend
                    chrprev = strjet(intend - 1)
                ElseIf IsWordChar(chr) Then
                    Dim intend As Integer = intpos
                    Do While intend < strjet.Length AndAlso IsWordChar(strjet(intend))
                        intend += 1
                    Loop
                    Dim strword As String = strjet.Substring(intpos, intend - intpos)
                    ' A name after "." is a column of a named table, never a literal; digits
                    ' after "." are the decimals of a number.
                    sb.Append(If(chrprev = "."c AndAlso Not Char.IsDigit(chr), strword, RewriteWord(strword)))
                    intpos = intend
                    chrprev = strword(strword.Length - 1)
                    If String.Equals(strword, "delete", StringComparison.OrdinalIgnoreCase) Then
                        Dim intnext As Integer = intpos
                        Do While intnext < strjet.Length AndAlso Char.IsWhiteSpace(strjet(intnext))
                            intnext += 1
                        Loop
                        If intnext < strjet.Length AndAlso strjet(intnext) = "*"c Then
                            sb.Append(strjet, intpos, intnext - intpos)
                            intpos = intnext + 1
                        End If
                    End If
                Else
                    sb.Append(chr)
                    If Not Char.IsWhiteSpace(chr) Then chrprev = chr
                    intpos += 1
                End If
            Loop
            Return sb.ToString()
        End Function

        ''' <summary>The index just past the quoted run that starts at intstart.</summary>
        Private Shared Function EndOfQuoted(strsql As String, intstart As Integer) As Integer
            Dim chrclose As Char = If(strsql(intstart) = "["c, "]"c, strsql(intstart))
            Dim intpos As Integer = intstart + 1
            Do While intpos < strsql.Length
                If strsql(intpos) = chrclose Then
                    ' A doubled quote stands for one quote inside the text.
                    If chrclose <> "]"c AndAlso intpos + 1 < strsql.Length AndAlso strsql(intpos + 1) = chrclose Then
                        intpos += 2
                        Continue Do
                    End If
                    Return intpos + 1
                End If
                intpos += 1
            Loop
            Return strsql.Length   ' unclosed: SQLite reports it
        End Function

        Private Shared Function IsWordChar(chr As Char) As Boolean
            Return Char.IsLetterOrDigit(chr) OrElse chr = "_"c
        End Function

        Private Shared Function RewriteWord(strword As String) As String
            Select Case strword.ToLowerInvariant()
                Case "yes", "true"
                    Return "1"
                Case "no", "false"
                    Return "0"
            End Select
            If Not Char.IsDigit(strword(0)) Then Return strword
            Dim intdigits As Integer = 0
            Do While intdigits < strword.Length AndAlso Char.IsDigit(strword(intdigits))
                intdigits += 1
            Loop
            Dim strtail As String = strword.Substring(intdigits)
            ' Leave plain numbers, and exponents such as the "1E" of "1E-05", as they are.
            If strtail.Length < 2 OrElse Char.IsDigit(strtail(1)) Then Return strword
            Return strword.Substring(0, intdigits) & " " & RewriteWord(strtail)
        End Function

        ''' <summary>
        ''' A parameter value as SQLite should store it: Nothing becomes Null, a Boolean 1 or 0
        ''' (as the yes/no literals), a Single the Double that prints the same.
        ''' </summary>
        Public Shared Function ToSqliteValue(objvalue As Object) As Object
            If objvalue Is Nothing Then Return DBNull.Value
            If TypeOf objvalue Is Boolean Then Return If(CBool(objvalue), 1, 0)
            If TypeOf objvalue Is Single Then
                Return Double.Parse(CSng(objvalue).ToString("R", CultureInfo.InvariantCulture), CultureInfo.InvariantCulture)
            End If
            Return objvalue
        End Function

        ''' <summary>
        ''' The .NET type a declared column type reads back as, as Jet would give it; Nothing when
        ''' the column has no declared type (an expression such as count(*)) or an unknown one.
        ''' </summary>
        Public Shared Function TypeOfDeclared(strdeclared As String) As Type
            If String.IsNullOrEmpty(strdeclared) Then Return Nothing
            Dim strname As String = strdeclared.ToUpperInvariant()
            Dim intparen As Integer = strname.IndexOf("("c)
            If intparen >= 0 Then strname = strname.Substring(0, intparen)
            Select Case strname.Trim()
                Case "TEXT", "VARCHAR", "NVARCHAR", "CHAR", "NCHAR", "CHARACTER", "STRING", "MEMO", "LONGTEXT", "CLOB"
                    Return GetType(String)
                Case "INTEGER", "INT", "LONG", "COUNTER", "AUTOINCREMENT", "SMALLINT", "SHORT", "BYTE", "TINYINT"
                    Return GetType(Integer)
                Case "REAL", "DOUBLE", "FLOAT", "SINGLE", "NUMERIC", "DECIMAL", "CURRENCY", "MONEY"
                    Return GetType(Double)
                Case "BOOLEAN", "BOOL", "BIT", "YESNO", "LOGICAL"
                    Return GetType(Boolean)
            End Select
            Return Nothing
        End Function

        ''' <summary>
        ''' A value read from SQLite, as the type of its column. A value that does not fit the
        ''' type (text left in a number column) is given back as SQLite stored it.
        ''' </summary>
        Public Shared Function ToColumnValue(objvalue As Object, typcolumn As Type) As Object
            If objvalue Is Nothing OrElse TypeOf objvalue Is DBNull Then Return DBNull.Value
            Dim blnnumber As Boolean = TypeOf objvalue Is Long OrElse TypeOf objvalue Is Integer OrElse
                TypeOf objvalue Is Short OrElse TypeOf objvalue Is Byte OrElse TypeOf objvalue Is Double OrElse
                TypeOf objvalue Is Single OrElse TypeOf objvalue Is Decimal
            Dim strvalue As String = TryCast(objvalue, String)
            Dim dblvalue As Double
            If typcolumn Is GetType(String) Then
                If strvalue IsNot Nothing OrElse TypeOf objvalue Is Byte() Then Return objvalue
                Return Convert.ToString(objvalue, CultureInfo.InvariantCulture)
            ElseIf typcolumn Is GetType(Boolean) Then
                If TypeOf objvalue Is Boolean Then Return objvalue
                If blnnumber Then Return Convert.ToDouble(objvalue, CultureInfo.InvariantCulture) <> 0
                Select Case If(strvalue, "").Trim().ToLowerInvariant()
                    Case "yes", "true", "on", "1", "-1"
                        Return True
                    Case "no", "false", "off", "0"
                        Return False
                End Select
            ElseIf typcolumn Is GetType(Double) Then
                If blnnumber Then Return Convert.ToDouble(objvalue, CultureInfo.InvariantCulture)
                If strvalue IsNot Nothing AndAlso Double.TryParse(strvalue, NumberStyles.Float, CultureInfo.InvariantCulture, dblvalue) Then
                    Return dblvalue
                End If
            ElseIf typcolumn Is GetType(Integer) Then
                If blnnumber Then
                    dblvalue = Convert.ToDouble(objvalue, CultureInfo.InvariantCulture)
                ElseIf strvalue Is Nothing OrElse
                    Not Double.TryParse(strvalue, NumberStyles.Float, CultureInfo.InvariantCulture, dblvalue) Then
                    Return objvalue
                End If
                If dblvalue = Math.Floor(dblvalue) AndAlso dblvalue >= Integer.MinValue AndAlso dblvalue <= Integer.MaxValue Then
                    Return CInt(dblvalue)
                End If
            ElseIf typcolumn Is Nothing AndAlso TypeOf objvalue Is Long Then
                ' Whole numbers of untyped columns (count, min, max) come back as Integer, as Jet's.
                Dim lngvalue As Long = CLng(objvalue)
                If lngvalue >= Integer.MinValue AndAlso lngvalue <= Integer.MaxValue Then Return CInt(lngvalue)
            End If
            Return objvalue
        End Function

    End Class

End Namespace
