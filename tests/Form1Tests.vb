Imports System.IO
Imports edtIniD
Imports Xunit

''' <summary>
''' Form1 の各操作と ediIniD の書き込み規則のテスト。フォームを使うので Xvfb の下で動かす。
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test works in its own freshly named
    ''' folder.
    ''' </summary>
    Private m_strDir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString)
    Private m_frmMain As New ZenvaVex.Form1

    Public Sub New()
        Directory.CreateDirectory(m_strDir)
        '　My.MyApplication と同じく、フォームを表示する。
        m_frmMain.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_frmMain.Dispose()
        ' The recursive delete also removes every file the test wrote.
        Directory.Delete(m_strDir, True)
    End Sub

    '　テスト用のＩＮＩファイルを書いて、そのパスを返す。
    Private Function mfnc_strWriteIni() As String
        Dim strFile As String = Path.Combine(m_strDir, "test.ini")
        ' Spacing around "=", a value containing "=", comments and a blank line let the tests
        ' check that reading trims and that writing leaves other lines alone.
        File.WriteAllLines(strFile, New String() {"; top", "[General]", "Name = Taro", "; note", "Mode=a=b", "", "[Window]", "Width=640"})
        Return strFile
    End Function

    Private Function mfnc_strGridRows() As String()
        Dim lstRow As New List(Of String)
        For Each objRow As Windows.Forms.DataGridViewRow In m_frmMain.grdValue.Rows
            ' Joining the key and value cells with "=" gives rows that compare directly with the
            ' "key=value" strings from ediIniD.
            lstRow.Add(objRow.Cells(0).Value.ToString & "=" & objRow.Cells(1).Value.ToString)
        Next
        Return lstRow.ToArray
    End Function

    <Fact>
    Public Sub Start_ShowsTitleAndEmptyName_QuitCloses()
        Assert.Equal("ＩＮＩファイルエディター", m_frmMain.Text)
        Assert.Equal("", m_frmMain.txtIniFileName.Text)

        '　ファイルを選ぶ前の登録は何もしない。
        m_frmMain.cmdEntry.PerformClick()

        m_frmMain.cmdQuit.PerformClick()
        Assert.True(m_frmMain.IsDisposed)
    End Sub

    <Fact>
    Public Sub Open_ListsSectionsAndShowsFirstSection()
        ' Only the path is assigned, so the tests expect a change in the text box alone to load
        ' the sections and fill the grid.
        m_frmMain.txtIniFileName.Text = mfnc_strWriteIni()

        Assert.Equal(New Object() {"General", "Window"}, m_frmMain.ddlSection.Items.Cast(Of Object).ToArray)
        Assert.Equal(0, m_frmMain.ddlSection.SelectedIndex)
        ' The comment lines are absent, "Name = Taro" comes back trimmed, and "Mode=a=b" keeps its
        ' second "=" in the value.
        Assert.Equal(New String() {"Name=Taro", "Mode=a=b"}, mfnc_strGridRows())
    End Sub

    <Fact>
    Public Sub Switch_ShowsOnlyChosenSection()
        m_frmMain.txtIniFileName.Text = mfnc_strWriteIni()
        m_frmMain.ddlSection.SelectedIndex = 1

        Assert.Equal(New String() {"Width=640"}, mfnc_strGridRows())
    End Sub

    <Fact>
    Public Sub Entry_WritesEditedValueInPlace()
        Dim strFile As String = mfnc_strWriteIni()
        m_frmMain.txtIniFileName.Text = strFile
        m_frmMain.grdValue.Rows(0).Cells(1).Value = "Hanako"

        m_frmMain.cmdEntry.PerformClick()

        ' Only the edited line changes, and it loses its spaces around "=" because the key is
        ' rewritten trimmed.
        Assert.Equal(New String() {"; top", "[General]", "Name=Hanako", "; note", "Mode=a=b", "", "[Window]", "Width=640"}, File.ReadAllLines(strFile))
    End Sub

    <Fact>
    Public Sub MissingFile_LeavesSectionsEmpty()
        m_frmMain.txtIniFileName.Text = mfnc_strWriteIni()
        ' Switching from a loaded file to a missing one checks that the old sections are cleared,
        ' not left over.
        m_frmMain.txtIniFileName.Text = Path.Combine(m_strDir, "tes")

        Assert.Equal(0, m_frmMain.ddlSection.Items.Count)

        '　前のセクションの行は残らず、登録しても何も書かない。
        m_frmMain.cmdEntry.PerformClick()
        ' Registering against a missing file must not create it.
        Assert.False(File.Exists(Path.Combine(m_strDir, "tes")))
    End Sub

    <Fact>
    Public Sub PutIni_CreatesFileAndAddsSectionsAndKeys()
        Dim strFile As String = Path.Combine(m_strDir, "new.ini")
        Dim objIni As New ediIniD(strFile)

        objIni.gsub_putIni("A", "K", "1")
        objIni.gsub_putIni("B", "X", "2")
        objIni.gsub_putIni("a", "J", "3")

        ' "a" matches "[A]" without regard to case, so "J=3" follows "K=1", while the new section
        ' "B" is appended at the end.
        Assert.Equal(New String() {"[A]", "K=1", "J=3", "[B]", "X=2"}, File.ReadAllLines(strFile))
    End Sub

End Class
