Namespace PelraRen
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.lstItems = New System.Windows.Forms.ListView()
        Me.Description = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PartNumber = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Price = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Recurring = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button4 = New System.Windows.Forms.Button()
        Me.picQuoteWerks = New System.Windows.Forms.PictureBox()
        Me.cmdSettings = New System.Windows.Forms.Button()
        Me.cmdRefreshCynoNex = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblLoggedInAs = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.picCynoNex = New System.Windows.Forms.PictureBox()
        Me.lblCount = New System.Windows.Forms.Label()
        CType(Me.picQuoteWerks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.picCynoNex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstItems
        '
        Me.lstItems.AllowColumnReorder = True
        Me.lstItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstItems.BackColor = System.Drawing.Color.White
        Me.lstItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Description, Me.PartNumber, Me.Price, Me.Recurring})
        Me.lstItems.FullRowSelect = True
        Me.lstItems.Location = New System.Drawing.Point(3, 60)
        Me.lstItems.MultiSelect = False
        Me.lstItems.Name = "lstItems"
        Me.lstItems.Size = New System.Drawing.Size(618, 245)
        Me.lstItems.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstItems.TabIndex = 1
        Me.lstItems.UseCompatibleStateImageBehavior = False
        Me.lstItems.View = System.Windows.Forms.View.Details
        '
        'Description
        '
        Me.Description.Text = "Description"
        Me.Description.Width = 272
        '
        'PartNumber
        '
        Me.PartNumber.Text = "PartNumber"
        Me.PartNumber.Width = 142
        '
        'Price
        '
        Me.Price.Text = "Price"
        Me.Price.Width = 79
        '
        'Recurring
        '
        Me.Recurring.Text = "Monthly Recurring"
        Me.Recurring.Width = 100
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(5, 311)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(197, 13)
        Me.lblStatus.TabIndex = 2
        Me.lblStatus.Text = "Loading Price List from CynoNex..."
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(3, 33)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(194, 20)
        Me.txtSearch.TabIndex = 3
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(203, 33)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(74, 21)
        Me.cmdSearch.TabIndex = 4
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button4.Location = New System.Drawing.Point(699, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(38, 28)
        Me.Button4.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.Button4, "Settings and Configuration")
        Me.Button4.UseVisualStyleBackColor = False
        '
        'picQuoteWerks
        '
        Me.picQuoteWerks.BackColor = System.Drawing.Color.Transparent
        Me.picQuoteWerks.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picQuoteWerks.Image = My.Resources.Resources.QWVector_WithGradient_NoTagline_60x19
        Me.picQuoteWerks.Location = New System.Drawing.Point(561, 33)
        Me.picQuoteWerks.Name = "picQuoteWerks"
        Me.picQuoteWerks.Size = New System.Drawing.Size(60, 19)
        Me.picQuoteWerks.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQuoteWerks.TabIndex = 16
        Me.picQuoteWerks.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picQuoteWerks, "Launch QuoteWerks Website")
        '
        'cmdSettings
        '
        Me.cmdSettings.BackgroundImage = My.Resources.Resources.gear
        Me.cmdSettings.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSettings.FlatAppearance.BorderSize = 0
        Me.cmdSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSettings.Location = New System.Drawing.Point(603, 3)
        Me.cmdSettings.Name = "cmdSettings"
        Me.cmdSettings.Size = New System.Drawing.Size(23, 22)
        Me.cmdSettings.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmdSettings, "Settings")
        Me.cmdSettings.UseVisualStyleBackColor = True
        '
        'cmdRefreshCynoNex
        '
        Me.cmdRefreshCynoNex.BackgroundImage = My.Resources.Resources.Refresh1
        Me.cmdRefreshCynoNex.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRefreshCynoNex.FlatAppearance.BorderSize = 0
        Me.cmdRefreshCynoNex.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefreshCynoNex.Location = New System.Drawing.Point(568, 2)
        Me.cmdRefreshCynoNex.Name = "cmdRefreshCynoNex"
        Me.cmdRefreshCynoNex.Size = New System.Drawing.Size(29, 24)
        Me.cmdRefreshCynoNex.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmdRefreshCynoNex, "Refresh CynoNex Products")
        Me.cmdRefreshCynoNex.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblLoggedInAs)
        Me.Panel1.Controls.Add(Me.cmdSettings)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.cmdRefreshCynoNex)
        Me.Panel1.Location = New System.Drawing.Point(-5, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(645, 28)
        Me.Panel1.TabIndex = 15
        '
        'lblLoggedInAs
        '
        Me.lblLoggedInAs.AutoSize = True
        Me.lblLoggedInAs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblLoggedInAs.Location = New System.Drawing.Point(10, 10)
        Me.lblLoggedInAs.Name = "lblLoggedInAs"
        Me.lblLoggedInAs.Size = New System.Drawing.Size(483, 13)
        Me.lblLoggedInAs.TabIndex = 22
        Me.lblLoggedInAs.Text = "This utility retrieves live pricing and product information from CynoNex for " & _
            "use with QuoteWerks."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Location = New System.Drawing.Point(568, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1, 0)
        Me.ToolStrip1.TabIndex = 21
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'picCynoNex
        '
        Me.picCynoNex.BackgroundImage = My.Resources.Resources.cynonex_top_logo338x46
        Me.picCynoNex.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picCynoNex.Location = New System.Drawing.Point(389, 33)
        Me.picCynoNex.Name = "picCynoNex"
        Me.picCynoNex.Size = New System.Drawing.Size(166, 19)
        Me.picCynoNex.TabIndex = 5
        Me.picCynoNex.TabStop = False
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCount.Location = New System.Drawing.Point(525, 311)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(96, 13)
        Me.lblCount.TabIndex = 17
        Me.lblCount.Text = "0"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(625, 330)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.picQuoteWerks)
        Me.Controls.Add(Me.picCynoNex)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lstItems)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QuoteWerks|CynoNex Pricing"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        CType(Me.picQuoteWerks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picCynoNex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdRefreshCynoNex As System.Windows.Forms.Button
    Friend WithEvents lstItems As System.Windows.Forms.ListView
    Friend WithEvents Description As System.Windows.Forms.ColumnHeader
    Friend WithEvents PartNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents Price As System.Windows.Forms.ColumnHeader
    Friend WithEvents Recurring As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents picCynoNex As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSettings As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents lblLoggedInAs As System.Windows.Forms.Label
    Friend WithEvents picQuoteWerks As System.Windows.Forms.PictureBox
    Friend WithEvents lblCount As System.Windows.Forms.Label

End Class
End Namespace
