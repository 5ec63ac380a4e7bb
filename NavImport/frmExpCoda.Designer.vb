<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmExpCoda
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtSelFolder = New System.Windows.Forms.Button()
        Me.BtExport = New System.Windows.Forms.Button()
        Me.LbDestPath = New System.Windows.Forms.Label()
        Me.BgwExpCoda = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtSelFolder, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtExport, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LbDestPath, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(538, 135)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Destination Folder:"
        '
        'BtSelFolder
        '
        Me.BtSelFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSelFolder.Image = My.Resources.Resources.apri
        Me.BtSelFolder.Location = New System.Drawing.Point(486, 1)
        Me.BtSelFolder.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.BtSelFolder.Name = "BtSelFolder"
        Me.BtSelFolder.Size = New System.Drawing.Size(49, 52)
        Me.BtSelFolder.TabIndex = 3
        Me.BtSelFolder.UseVisualStyleBackColor = True
        '
        'BtExport
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.BtExport, 2)
        Me.BtExport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtExport.Location = New System.Drawing.Point(217, 77)
        Me.BtExport.Name = "BtExport"
        Me.BtExport.Size = New System.Drawing.Size(318, 55)
        Me.BtExport.TabIndex = 4
        Me.BtExport.Text = "Export"
        Me.BtExport.UseVisualStyleBackColor = True
        '
        'LbDestPath
        '
        Me.LbDestPath.BackColor = System.Drawing.Color.White
        Me.LbDestPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.LbDestPath, 2)
        Me.LbDestPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbDestPath.Location = New System.Drawing.Point(110, 3)
        Me.LbDestPath.Margin = New System.Windows.Forms.Padding(3)
        Me.LbDestPath.Name = "LbDestPath"
        Me.LbDestPath.Size = New System.Drawing.Size(370, 48)
        Me.LbDestPath.TabIndex = 5
        Me.LbDestPath.Text = "C:\"
        Me.LbDestPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BgwExpCoda
        '
        Me.BgwExpCoda.WorkerReportsProgress = True
        '
        'frmExpCoda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 141)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExpCoda"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.ShowInTaskbar = False
        Me.Text = "Export to Coda"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents BtSelFolder As Button
    Friend WithEvents BtExport As Button
    Friend WithEvents LbDestPath As Label
    Friend WithEvents BgwExpCoda As System.ComponentModel.BackgroundWorker
End Class
