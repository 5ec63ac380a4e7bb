<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProfileView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProfileView))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TsRedraw = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.TsZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsFitView = New System.Windows.Forms.ToolStripButton()
        Me.TsPanView = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsFlipBgFg = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsSelCol = New System.Windows.Forms.ToolStripSplitButton()
        Me.TsRawColBW = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsRawColBlue = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsRawColGreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsRawColRed = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsRawColYellow = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsRawColMagenta = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsRawColCyan = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsRawColGrey = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsSelLine = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsRedraw, Me.ToolStripSeparator1, Me.TsZoomIn, Me.TsZoomOut, Me.ToolStripSeparator2, Me.TsFitView, Me.TsPanView, Me.ToolStripSeparator3, Me.TsSelLine, Me.ToolStripSeparator4, Me.TsFlipBgFg, Me.TsSelCol})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(754, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TsRedraw
        '
        Me.TsRedraw.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsRedraw.Image = Global.NavImport.My.Resources.Resources.refresh
        Me.TsRedraw.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsRedraw.Name = "TsRedraw"
        Me.TsRedraw.Size = New System.Drawing.Size(23, 22)
        Me.TsRedraw.Text = "Redraw"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'TsZoomIn
        '
        Me.TsZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsZoomIn.Image = Global.NavImport.My.Resources.Resources.zoom_in
        Me.TsZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsZoomIn.Name = "TsZoomIn"
        Me.TsZoomIn.Size = New System.Drawing.Size(23, 22)
        Me.TsZoomIn.Text = "+"
        Me.TsZoomIn.ToolTipText = "Zoom In"
        '
        'TsZoomOut
        '
        Me.TsZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsZoomOut.Image = Global.NavImport.My.Resources.Resources.zoom_out
        Me.TsZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsZoomOut.Name = "TsZoomOut"
        Me.TsZoomOut.Size = New System.Drawing.Size(23, 22)
        Me.TsZoomOut.Text = "-"
        Me.TsZoomOut.ToolTipText = "Zoom Out"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'TsFitView
        '
        Me.TsFitView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsFitView.Image = Global.NavImport.My.Resources.Resources.zoom_fit
        Me.TsFitView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsFitView.Name = "TsFitView"
        Me.TsFitView.Size = New System.Drawing.Size(23, 22)
        Me.TsFitView.Text = "Fit"
        Me.TsFitView.ToolTipText = "Fit View"
        '
        'TsPanView
        '
        Me.TsPanView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsPanView.Image = Global.NavImport.My.Resources.Resources.pan
        Me.TsPanView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsPanView.Name = "TsPanView"
        Me.TsPanView.Size = New System.Drawing.Size(23, 22)
        Me.TsPanView.Text = "Pan View"
        Me.TsPanView.ToolTipText = "Pan View"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'TsFlipBgFg
        '
        Me.TsFlipBgFg.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsFlipBgFg.Image = CType(resources.GetObject("TsFlipBgFg.Image"), System.Drawing.Image)
        Me.TsFlipBgFg.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsFlipBgFg.Name = "TsFlipBgFg"
        Me.TsFlipBgFg.Size = New System.Drawing.Size(65, 22)
        Me.TsFlipBgFg.Text = "Flip Bg/Fg"
        Me.TsFlipBgFg.ToolTipText = "Flip Bg/Fg"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'TsSelCol
        '
        Me.TsSelCol.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsSelCol.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsRawColBW, Me.TsRawColBlue, Me.TsRawColGreen, Me.TsRawColRed, Me.TsRawColYellow, Me.TsRawColMagenta, Me.TsRawColCyan, Me.TsRawColGrey})
        Me.TsSelCol.Image = CType(resources.GetObject("TsSelCol.Image"), System.Drawing.Image)
        Me.TsSelCol.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsSelCol.Name = "TsSelCol"
        Me.TsSelCol.Size = New System.Drawing.Size(128, 22)
        Me.TsSelCol.Text = "Raw Elevation Color"
        '
        'TsRawColBW
        '
        Me.TsRawColBW.Name = "TsRawColBW"
        Me.TsRawColBW.Size = New System.Drawing.Size(152, 22)
        Me.TsRawColBW.Text = "White/Black"
        '
        'TsRawColBlue
        '
        Me.TsRawColBlue.Name = "TsRawColBlue"
        Me.TsRawColBlue.Size = New System.Drawing.Size(152, 22)
        Me.TsRawColBlue.Text = "Blue"
        '
        'TsRawColGreen
        '
        Me.TsRawColGreen.Name = "TsRawColGreen"
        Me.TsRawColGreen.Size = New System.Drawing.Size(152, 22)
        Me.TsRawColGreen.Text = "Green"
        '
        'TsRawColRed
        '
        Me.TsRawColRed.Name = "TsRawColRed"
        Me.TsRawColRed.Size = New System.Drawing.Size(152, 22)
        Me.TsRawColRed.Text = "Red"
        '
        'TsRawColYellow
        '
        Me.TsRawColYellow.Name = "TsRawColYellow"
        Me.TsRawColYellow.Size = New System.Drawing.Size(152, 22)
        Me.TsRawColYellow.Text = "Yellow"
        '
        'TsRawColMagenta
        '
        Me.TsRawColMagenta.Name = "TsRawColMagenta"
        Me.TsRawColMagenta.Size = New System.Drawing.Size(152, 22)
        Me.TsRawColMagenta.Text = "Magenta"
        '
        'TsRawColCyan
        '
        Me.TsRawColCyan.Name = "TsRawColCyan"
        Me.TsRawColCyan.Size = New System.Drawing.Size(152, 22)
        Me.TsRawColCyan.Text = "Cyan"
        '
        'TsRawColGrey
        '
        Me.TsRawColGrey.Name = "TsRawColGrey"
        Me.TsRawColGrey.Size = New System.Drawing.Size(152, 22)
        Me.TsRawColGrey.Text = "Grey"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.MenuBar
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 491)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(754, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(28, 17)
        Me.ToolStripStatusLabel1.Text = "XUL"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(28, 17)
        Me.ToolStripStatusLabel2.Text = "YUL"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(27, 17)
        Me.ToolStripStatusLabel3.Text = "XLR"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(27, 17)
        Me.ToolStripStatusLabel4.Text = "YLR"
        '
        'TsSelLine
        '
        Me.TsSelLine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TsSelLine.Name = "TsSelLine"
        Me.TsSelLine.Size = New System.Drawing.Size(121, 25)
        '
        'ProfileView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(754, 513)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(300, 300)
        Me.Name = "ProfileView"
        Me.Text = "Profile View"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsZoomIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsZoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsFitView As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TsRedraw As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsPanView As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsFlipBgFg As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsSelCol As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TsRawColBW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsRawColBlue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsRawColGreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsRawColRed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsRawColYellow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsRawColMagenta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsRawColCyan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsRawColGrey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsSelLine As ToolStripComboBox
End Class
