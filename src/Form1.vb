' Lets the user choose an INI file, lists its sections in a dropdown, shows the chosen section's
' key=value pairs in a two-column grid, and writes the grid back. Changing the file name text,
' whether typed or picked in the dialog, creates the ediIniD object in m_objIni and fills the
' sections. Choosing a section then reads its keys into the grid. The entry button writes every
' grid row back through the same object, so both depend on a file having been loaded first.
Imports edtIniD

Public Class Form1
    Const mcst_strProgramName As String = "ＩＮＩファイルエディター"
    Private m_objIni As ediIniD

    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        '　タイトルバーのタイトルを設定。
        Me.Text = mcst_strProgramName

        '　ファイル名のクリア
        Me.txtIniFileName.Text = ""

    End Sub

    Private Sub cmdGuide_Click(sender As Object, e As System.EventArgs) Handles cmdGuide.Click
        'ダイアログの表示
        Me.OpenFileDialog1.Filter = "INIファイル (*.ini)|*.ini"
        ' Pre-fills the name box with the wildcard pattern.
        Me.OpenFileDialog1.FileName = "*.ini"
        If Me.OpenFileDialog1.ShowDialog = DialogResult.OK Then
            ' Assigning the text raises TextChanged, which loads the chosen file.
            Me.txtIniFileName.Text = Me.OpenFileDialog1.FileName
            Me.txtIniFileName.Select()
        End If
    End Sub

    Private Sub ddlSection_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ddlSection.SelectedIndexChanged
        Dim iLoopCnt As Integer
        Dim iDataCnt As Integer
        Dim arrKey() As String
        Dim arrRow() As String

        '　キー情報の取得
        arrKey = m_objIni.gfnc_strGetKeyNames(Me.ddlSection.SelectedItem.ToString)

        '- グリッドコントロール上のデータ数。
        iDataCnt = 0

        '- DataGridViewの行数を初期化する。
        Me.grdValue.RowCount = 1

        '　下側に行を追加できない。
        Me.grdValue.AllowUserToAddRows = False

        '　列幅を自動に設定する。
        Me.grdValue.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        '　キー情報のループ
        For iLoopCnt = 0 To arrKey.Length - 1 Step 1
            ' Blank entries are skipped and take no grid row.
            If arrKey(iLoopCnt).Trim.Length > 0 Then

                '　キー情報を行のデータに仕分ける
                arrRow = arrKey(iLoopCnt).Split(New Char() {"="c}, 2)

                ' 行を追加する。
                Me.grdValue.Rows.Add()

                '　グリッドにデータをセット
                Me.grdValue.Rows(iDataCnt).Cells(0).Value = arrRow(0)
                Me.grdValue.Rows(iDataCnt).Cells(1).Value = arrRow(1)

                '- グリッドコントロール上のデータ数。
                iDataCnt += 1
            End If
        Next

        '　現在、表示されているデータの数を設定する。
        Me.grdValue.RowCount = iDataCnt

    End Sub

    Private Sub cmdEntry_Click(sender As Object, e As System.EventArgs) Handles cmdEntry.Click
        Dim iCntR As Integer
        Dim strKey As String = ""
        Dim strValue As String = ""

        For iCntR = 0 To Me.grdValue.RowCount - 1 Step 1
            ' Keys are uppercased, and the section is uppercased and trimmed, before being
            ' written.
            strKey = Me.grdValue.Rows(iCntR).Cells(0).Value.ToString.ToUpper
            strValue = Me.grdValue.Rows(iCntR).Cells(1).Value.ToString

            m_objIni.gsub_putIni(Me.ddlSection.Text.ToUpper.Trim, strKey, strValue)
        Next
    End Sub

    Private Sub txtIniFileName_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtIniFileName.Validating

    End Sub

    Private Sub cmdQuit_Click(sender As Object, e As System.EventArgs) Handles cmdQuit.Click
        '　フォームを閉じる。
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke, so the file is reopened after each character typed.
    ''' </summary>
    Private Sub txtIniFileName_TextChanged(sender As Object, e As System.EventArgs) Handles txtIniFileName.TextChanged
        Dim iLoopCnt As Integer
        Dim arrIniSect() As String

        '　コンボボックスのクリア
        Me.ddlSection.Items.Clear()

        '　グリッドのクリア
        Me.grdValue.Rows.Clear()

        ' Any load error is ignored, leaving the dropdown and grid empty.
        Try
            '　ＩＮＩファイルオブジェクトの生成。
            m_objIni = New ediIniD(Me.txtIniFileName.Text)

            '　全てのセクション情報の取得
            arrIniSect = m_objIni.gfnc_strGetSectionNames()

            '　セクションロード
            For iLoopCnt = 0 To arrIniSect.Length - 1 Step 1
                If arrIniSect(iLoopCnt).Trim.Length > 0 Then
                    '　項目設定
                    Me.ddlSection.Items.Add(arrIniSect(iLoopCnt))

                    '　初期値セット
                    Me.ddlSection.SelectedIndex = 0
                End If
            Next

        Catch oerr As Exception
            '- 何もしない。
        End Try
    End Sub

End Class
