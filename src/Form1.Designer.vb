<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.PrognameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Progmd5DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Progmd5BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SecurityDataSet = New OBSABEX.SecurityDataSet
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.download_name = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label_countdata_num = New System.Windows.Forms.Label
        Me.Prog_md5TableAdapter = New OBSABEX.SecurityDataSetTableAdapters.prog_md5TableAdapter
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Progmd5BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecurityDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AutoGenerateColumns = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PrognameDataGridViewTextBoxColumn, Me.Progmd5DataGridViewTextBoxColumn})
        Me.DataGridView2.DataSource = Me.Progmd5BindingSource
        Me.DataGridView2.Location = New System.Drawing.Point(16, 182)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.Size = New System.Drawing.Size(1123, 401)
        Me.DataGridView2.TabIndex = 2
        '
        'PrognameDataGridViewTextBoxColumn
        '
        Me.PrognameDataGridViewTextBoxColumn.DataPropertyName = "prog_name"
        Me.PrognameDataGridViewTextBoxColumn.HeaderText = "prog_name"
        Me.PrognameDataGridViewTextBoxColumn.Name = "PrognameDataGridViewTextBoxColumn"
        Me.PrognameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'Progmd5DataGridViewTextBoxColumn
        '
        Me.Progmd5DataGridViewTextBoxColumn.DataPropertyName = "prog_md5"
        Me.Progmd5DataGridViewTextBoxColumn.HeaderText = "prog_md5"
        Me.Progmd5DataGridViewTextBoxColumn.Name = "Progmd5DataGridViewTextBoxColumn"
        Me.Progmd5DataGridViewTextBoxColumn.ReadOnly = True
        '
        'Progmd5BindingSource
        '
        Me.Progmd5BindingSource.DataMember = "prog_md5"
        Me.Progmd5BindingSource.DataSource = Me.SecurityDataSet
        '
        'SecurityDataSet
        '
        Me.SecurityDataSet.DataSetName = "SecurityDataSet"
        Me.SecurityDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.ProgressBar1.Location = New System.Drawing.Point(15, 37)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(743, 75)
        Me.ProgressBar1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "下載進度："
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        '
        'download_name
        '
        Me.download_name.AutoSize = True
        Me.download_name.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.download_name.ForeColor = System.Drawing.Color.Brown
        Me.download_name.Location = New System.Drawing.Point(97, 9)
        Me.download_name.Name = "download_name"
        Me.download_name.Size = New System.Drawing.Size(0, 16)
        Me.download_name.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label3.Location = New System.Drawing.Point(579, 123)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(179, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Copyrights 2017@ 範例學院"
        '
        'Label_countdata_num
        '
        Me.Label_countdata_num.AutoSize = True
        Me.Label_countdata_num.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_countdata_num.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_countdata_num.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label_countdata_num.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label_countdata_num.Location = New System.Drawing.Point(17, 117)
        Me.Label_countdata_num.Name = "Label_countdata_num"
        Me.Label_countdata_num.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_countdata_num.Size = New System.Drawing.Size(0, 19)
        Me.Label_countdata_num.TabIndex = 7
        Me.Label_countdata_num.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Prog_md5TableAdapter
        '
        Me.Prog_md5TableAdapter.ClearBeforeFill = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 143)
        Me.Controls.Add(Me.Label_countdata_num)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.download_name)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Name = "Form1"
        Me.Text = "範例學院校務系統程式"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Progmd5BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecurityDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents SecurityDataSet As OBSABEX.SecurityDataSet
    Friend WithEvents Progmd5BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Prog_md5TableAdapter As OBSABEX.SecurityDataSetTableAdapters.prog_md5TableAdapter
    Friend WithEvents PrognameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Progmd5DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents download_name As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_countdata_num As System.Windows.Forms.Label

End Class
