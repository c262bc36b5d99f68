<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdGuide = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ddlSection = New System.Windows.Forms.ComboBox()
        Me.cmdEntry = New System.Windows.Forms.Button()
        Me.cmdQuit = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.grdValue = New System.Windows.Forms.DataGridView()
        Me.colKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtIniFileName = New System.Windows.Forms.TextBox()
        CType(Me.grdValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ファイル名"
        '
        'cmdGuide
        '
        Me.cmdGuide.AutoSize = True
        Me.cmdGuide.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdGuide.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdGuide.Location = New System.Drawing.Point(91, 4)
        Me.cmdGuide.Name = "cmdGuide"
        Me.cmdGuide.Size = New System.Drawing.Size(21, 22)
        Me.cmdGuide.TabIndex = 1
        Me.cmdGuide.Text = "..."
        Me.cmdGuide.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "セクション"
        '
        'ddlSection
        '
        Me.ddlSection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ddlSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlSection.FormattingEnabled = True
        Me.ddlSection.Location = New System.Drawing.Point(91, 32)
        Me.ddlSection.MaxDropDownItems = 16
        Me.ddlSection.Name = "ddlSection"
        Me.ddlSection.Size = New System.Drawing.Size(419, 21)
        Me.ddlSection.TabIndex = 4
        '
        'cmdEntry
        '
        Me.cmdEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEntry.Location = New System.Drawing.Point(6, 273)
        Me.cmdEntry.Name = "cmdEntry"
        Me.cmdEntry.Size = New System.Drawing.Size(75, 23)
        Me.cmdEntry.TabIndex = 9
        Me.cmdEntry.Text = "登録"
        Me.cmdEntry.UseVisualStyleBackColor = True
        '
        'cmdQuit
        '
        Me.cmdQuit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdQuit.Location = New System.Drawing.Point(435, 273)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(75, 23)
        Me.cmdQuit.TabIndex = 10
        Me.cmdQuit.Text = "終了"
        Me.cmdQuit.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'grdValue
        '
        Me.grdValue.AllowUserToAddRows = False
        Me.grdValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdValue.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdValue.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colKey, Me.colValue})
        Me.grdValue.Location = New System.Drawing.Point(6, 59)
        Me.grdValue.Name = "grdValue"
        Me.grdValue.RowTemplate.Height = 21
        Me.grdValue.Size = New System.Drawing.Size(504, 208)
        Me.grdValue.TabIndex = 11
        '
        'colKey
        '
        Me.colKey.HeaderText = "キー"
        Me.colKey.Name = "colKey"
        Me.colKey.ReadOnly = True
        '
        'colValue
        '
        Me.colValue.HeaderText = "値"
        Me.colValue.Name = "colValue"
        '
        'txtIniFileName
        '
        Me.txtIniFileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIniFileName.Location = New System.Drawing.Point(118, 6)
        Me.txtIniFileName.Name = "txtIniFileName"
        Me.txtIniFileName.Size = New System.Drawing.Size(392, 20)
        Me.txtIniFileName.TabIndex = 13
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 301)
        Me.Controls.Add(Me.txtIniFileName)
        Me.Controls.Add(Me.grdValue)
        Me.Controls.Add(Me.cmdQuit)
        Me.Controls.Add(Me.cmdEntry)
        Me.Controls.Add(Me.ddlSection)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdGuide)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.grdValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdGuide As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ddlSection As System.Windows.Forms.ComboBox
    Friend WithEvents cmdEntry As System.Windows.Forms.Button
    Friend WithEvents cmdQuit As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grdValue As System.Windows.Forms.DataGridView
    Friend WithEvents colKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtIniFileName As System.Windows.Forms.TextBox

End Class
