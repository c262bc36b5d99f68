Namespace Global.edtIniD

    ''' <summary>
    ''' ＩＮＩファイルの読み書き。セクション名とキー名は大文字・小文字を区別しない。
    ''' </summary>
    Public Class ediIniD
        ''' <summary>
        ''' Each public call reads or writes the whole file at this path again, so nothing is kept
        ''' in memory between calls.
        ''' </summary>
        Private m_strFileName As String

        '　システム既定の文字コード。ＵＴＦ－８ならＢＯＭは書かない。
        Private Shared ReadOnly m_objEncoding As System.Text.Encoding = If(System.Text.Encoding.Default.CodePage = System.Text.Encoding.UTF8.CodePage, New System.Text.UTF8Encoding(False), System.Text.Encoding.Default)

        Public Sub New(ByVal strFileName As String)
            '　ファイル名の保持（存在しないファイルでもよい）。
            m_strFileName = strFileName
        End Sub

        ''' <summary>
        ''' 全てのセクション名をファイルの順に返す。ファイルが無ければ空の配列。
        ''' </summary>
        Public Function gfnc_strGetSectionNames() As String()
            Dim lstSection As New List(Of String)
            Dim strName As String

            ' Every line is checked on its own, so a section header that appears twice is returned
            ' twice.
            For Each strLine As String In mfnc_lstReadLines()
                strName = mfnc_strSectionName(strLine)
                If strName IsNot Nothing Then
                    lstSection.Add(strName)
                End If
            Next

            Return lstSection.ToArray
        End Function

        ''' <summary>
        ''' セクションのエントリを「キー=値」の形でファイルの順に返す。
        ''' </summary>
        Public Function gfnc_strGetKeyNames(ByVal strSection As String) As String()
            Dim lstLine As List(Of String) = mfnc_lstReadLines()
            Dim lstKey As New List(Of String)
            Dim arrRow() As String

            ' A missing section gives -1, for which the entry list is empty, so the result is an
            ' empty array.
            For Each iLine As Integer In mfnc_lstEntries(lstLine, mfnc_iFindSection(lstLine, strSection))
                '　キー名と値の前後の空白を除く。
                arrRow = lstLine(iLine).Split(New Char() {"="c}, 2)
                ' Each entry line has an "=" after at least one character, so the split always
                ' yields two parts. Splitting at the first "=" only keeps any later ones in the
                ' value, so "Mode=a=b" becomes key "Mode" and value "a=b".
                lstKey.Add(arrRow(0).Trim & "=" & arrRow(1).Trim)
            Next

            Return lstKey.ToArray
        End Function

        ''' <summary>
        ''' エントリを一つ書き込む。既存のキーはその行で、無いキーはセクションの最後のエントリの後に、
        ''' 無いセクションはファイルの末尾に書く。他の行はそのまま残す。
        ''' </summary>
        Public Sub gsub_putIni(ByVal strSection As String, ByVal strKey As String, ByVal strValue As String)
            Dim lstLine As List(Of String) = mfnc_lstReadLines()
            Dim iSect As Integer = mfnc_iFindSection(lstLine, strSection)
            ' This is the insert point when the section has no entries yet: directly after its
            ' header line.
            Dim iInsert As Integer = iSect + 1
            Dim iKey As Integer = -1

            For Each iLine As Integer In mfnc_lstEntries(lstLine, iSect)
                ' Keys match without regard to case on the trimmed text before the first "=". The
                ' first matching line wins.
                If String.Compare(lstLine(iLine).Split("="c)(0).Trim, strKey.Trim, True) = 0 Then
                    iKey = iLine
                    Exit For
                End If
                ' The insert point moves past each entry that does not match. A new key therefore
                ' lands right after the section's last entry, ahead of any comments or blank lines
                ' that follow it.
                iInsert = iLine + 1
            Next

            ' The key keeps only its trimmed text, so "Name = Taro" is rewritten as "Name=Hanako"
            ' and the spacing around "=" is dropped.
            If iKey >= 0 Then
                '　既存のキーは、その行で値を書き換える。
                lstLine(iKey) = lstLine(iKey).Split("="c)(0).Trim & "=" & strValue
            ElseIf iSect < 0 Then
                '　セクションが無ければファイルの末尾に追加する。
                lstLine.Add("[" & strSection.Trim & "]")
                ' The header and the key are written trimmed, while the value is written exactly
                ' as given.
                lstLine.Add(strKey.Trim & "=" & strValue)
            Else
                ' Trace: with "[A]" at 0 and "K=1" at 1, putting J into section "a" finds index 0
                ' and then passes K. So iInsert is 2 and "J=3" follows "K=1".
                lstLine.Insert(iInsert, strKey.Trim & "=" & strValue)
            End If

            ' The file is created when missing, and every line not changed above is written back
            ' as it was.
            IO.File.WriteAllLines(m_strFileName, lstLine, m_objEncoding)
        End Sub

        ''' <summary>
        ''' ファイルの全行。ファイルが無ければ空。
        ''' </summary>
        Private Function mfnc_lstReadLines() As List(Of String)
            If Not IO.File.Exists(m_strFileName) Then
                Return New List(Of String)
            End If
            Return New List(Of String)(IO.File.ReadAllLines(m_strFileName, m_objEncoding))
        End Function

        ''' <summary>
        ''' 「[名前]」の行ならセクション名、それ以外は Nothing。
        ''' </summary>
        Private Function mfnc_strSectionName(ByVal strLine As String) As String
            Dim strText As String = strLine.Trim
            Dim iEnd As Integer = strText.IndexOf("]"c)

            If strText.StartsWith("[") AndAlso iEnd > 0 Then
                ' The text between "[" and the first "]" is trimmed, and anything after "]" is
                ' ignored, so "[ Window ] ; x" gives "Window".
                Return strText.Substring(1, iEnd - 1).Trim
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' セクション行の位置。見つからなければ -1。
        ''' </summary>
        Private Function mfnc_iFindSection(ByVal lstLine As List(Of String), ByVal strSection As String) As Integer
            Dim iLoopCnt As Integer

            For iLoopCnt = 0 To lstLine.Count - 1 Step 1
                ' Lines that are not headers give Nothing, which String.Compare never reports as
                ' equal to a string. Case is ignored, and the earliest header wins when a name
                ' repeats.
                If String.Compare(mfnc_strSectionName(lstLine(iLoopCnt)), strSection.Trim, True) = 0 Then
                    Return iLoopCnt
                End If
            Next
            Return -1
        End Function

        ''' <summary>
        ''' セクション行の次から次のセクション行までの、エントリの行の位置。
        ''' コメント行（;）と「=」の無い行はエントリではない。
        ''' </summary>
        Private Function mfnc_lstEntries(ByVal lstLine As List(Of String), ByVal iSect As Integer) As List(Of Integer)
            Dim lstEntry As New List(Of Integer)
            Dim iLoopCnt As Integer
            Dim strText As String

            If iSect < 0 Then
                Return lstEntry
            End If

            For iLoopCnt = iSect + 1 To lstLine.Count - 1 Step 1
                strText = lstLine(iLoopCnt).Trim
                ' The range ends at the next header, so later sections are never read or matched.
                If mfnc_strSectionName(strText) IsNot Nothing Then
                    Exit For
                End If
                ' Blank lines, ";" comments and lines starting with "=" (no key) are skipped.
                If Not strText.StartsWith(";") AndAlso strText.IndexOf("="c) > 0 Then
                    lstEntry.Add(iLoopCnt)
                End If
            Next
            Return lstEntry
        End Function
    End Class

End Namespace
