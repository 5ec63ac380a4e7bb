<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExpCsv
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LstAllFields = New System.Windows.Forms.ListBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtAdd = New System.Windows.Forms.Button()
        Me.BtRemove = New System.Windows.Forms.Button()
        Me.LstSelFields = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtUp = New System.Windows.Forms.Button()
        Me.BtDown = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtSave = New System.Windows.Forms.Button()
        Me.BtClose = New System.Windows.Forms.Button()
        Me.BgwExpCsv = New System.ComponentModel.BackgroundWorker()
        Me.PgbProc = New System.Windows.Forms.ProgressBar()
        Me.ChkColHeader = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'LstAllFields
        '
        Me.LstAllFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstAllFields.FormattingEnabled = True
        Me.LstAllFields.Location = New System.Drawing.Point(13, 33)
        Me.LstAllFields.Name = "LstAllFields"
        Me.LstAllFields.Size = New System.Drawing.Size(180, 170)
        Me.LstAllFields.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LstAllFields, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LstSelFields, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PgbProc, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ChkColHeader, 2, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 68.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(486, 279)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.BtAdd, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BtRemove, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(199, 68)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(40, 100)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'BtAdd
        '
        Me.BtAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtAdd.Image = My.Resources.Resources.arrow_right
        Me.BtAdd.Location = New System.Drawing.Point(3, 3)
        Me.BtAdd.Name = "BtAdd"
        Me.BtAdd.Size = New System.Drawing.Size(34, 44)
        Me.BtAdd.TabIndex = 6
        Me.BtAdd.UseVisualStyleBackColor = True
        '
        'BtRemove
        '
        Me.BtRemove.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtRemove.Image = My.Resources.Resources.arrow_left
        Me.BtRemove.Location = New System.Drawing.Point(3, 53)
        Me.BtRemove.Name = "BtRemove"
        Me.BtRemove.Size = New System.Drawing.Size(34, 44)
        Me.BtRemove.TabIndex = 6
        Me.BtRemove.UseVisualStyleBackColor = True
        '
        'LstSelFields
        '
        Me.LstSelFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstSelFields.FormattingEnabled = True
        Me.LstSelFields.Location = New System.Drawing.Point(245, 33)
        Me.LstSelFields.Name = "LstSelFields"
        Me.LstSelFields.Size = New System.Drawing.Size(180, 170)
        Me.LstSelFields.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(245, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Selected Fields"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Available Fields"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.BtUp, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.BtDown, 0, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(431, 68)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(42, 100)
        Me.TableLayoutPanel3.TabIndex = 5
        '
        'BtUp
        '
        Me.BtUp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtUp.Image = My.Resources.Resources.arrow_up
        Me.BtUp.Location = New System.Drawing.Point(3, 3)
        Me.BtUp.Name = "BtUp"
        Me.BtUp.Size = New System.Drawing.Size(36, 44)
        Me.BtUp.TabIndex = 0
        Me.BtUp.UseVisualStyleBackColor = True
        '
        'BtDown
        '
        Me.BtDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtDown.Image = My.Resources.Resources.arrow_down
        Me.BtDown.Location = New System.Drawing.Point(3, 53)
        Me.BtDown.Name = "BtDown"
        Me.BtDown.Size = New System.Drawing.Size(36, 44)
        Me.BtDown.TabIndex = 1
        Me.BtDown.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.BtSave, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.BtClose, 1, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(245, 232)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(180, 34)
        Me.TableLayoutPanel4.TabIndex = 6
        '
        'BtSave
        '
        Me.BtSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtSave.Location = New System.Drawing.Point(1, 1)
        Me.BtSave.Margin = New System.Windows.Forms.Padding(1)
        Me.BtSave.Name = "BtSave"
        Me.BtSave.Size = New System.Drawing.Size(88, 32)
        Me.BtSave.TabIndex = 0
        Me.BtSave.Text = "Save as ..."
        Me.BtSave.UseVisualStyleBackColor = True
        '
        'BtClose
        '
        Me.BtClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtClose.Location = New System.Drawing.Point(91, 1)
        Me.BtClose.Margin = New System.Windows.Forms.Padding(1)
        Me.BtClose.Name = "BtClose"
        Me.BtClose.Size = New System.Drawing.Size(88, 32)
        Me.BtClose.TabIndex = 1
        Me.BtClose.Text = "Close"
        Me.BtClose.UseVisualStyleBackColor = True
        '
        'BgwExpCsv
        '
        '
        'PgbProc
        '
        Me.PgbProc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PgbProc.Location = New System.Drawing.Point(13, 232)
        Me.PgbProc.Name = "PgbProc"
        Me.PgbProc.Size = New System.Drawing.Size(180, 34)
        Me.PgbProc.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.PgbProc.TabIndex = 7
        '
        'ChkColHeader
        '
        Me.ChkColHeader.AutoSize = True
        Me.ChkColHeader.Location = New System.Drawing.Point(245, 209)
        Me.ChkColHeader.Name = "ChkColHeader"
        Me.ChkColHeader.Size = New System.Drawing.Size(121, 17)
        Me.ChkColHeader.TabIndex = 8
        Me.ChkColHeader.Text = "Add Column Header"
        Me.ChkColHeader.UseVisualStyleBackColor = True
        '
        'frmExpCsv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 279)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExpCsv"
        Me.ShowInTaskbar = False
        Me.Text = "Export to CSV"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LstAllFields As ListBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents BtAdd As Button
    Friend WithEvents BtRemove As Button
    Friend WithEvents LstSelFields As ListBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents BtUp As Button
    Friend WithEvents BtDown As Button
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents BtSave As Button
    Friend WithEvents BtClose As Button
    Friend WithEvents BgwExpCsv As System.ComponentModel.BackgroundWorker
    Friend WithEvents PgbProc As System.Windows.Forms.ProgressBar
    Friend WithEvents ChkColHeader As CheckBox
End Class
