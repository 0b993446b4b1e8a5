<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMonitor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMonitor))
        Me.MsgView = New System.Windows.Forms.ListView()
        Me.PLACEHOLDER = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PGNHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CMDHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.B2Header = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.B3Header = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.B4Header = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.B5Header = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.B6Header = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.B7Header = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.B8Header = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.bClear = New System.Windows.Forms.ToolStripButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MsgView
        '
        Me.MsgView.AutoArrange = False
        Me.MsgView.CheckBoxes = True
        Me.MsgView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.PLACEHOLDER, Me.PGNHeader, Me.SAHeader, Me.CMDHeader, Me.B2Header, Me.B3Header, Me.B4Header, Me.B5Header, Me.B6Header, Me.B7Header, Me.B8Header})
        Me.MsgView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MsgView.FullRowSelect = True
        Me.MsgView.GridLines = True
        Me.MsgView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.MsgView.HideSelection = False
        Me.MsgView.Location = New System.Drawing.Point(0, 25)
        Me.MsgView.Name = "MsgView"
        Me.MsgView.Size = New System.Drawing.Size(494, 299)
        Me.MsgView.TabIndex = 0
        Me.MsgView.UseCompatibleStateImageBehavior = False
        Me.MsgView.View = System.Windows.Forms.View.Details
        '
        'PLACEHOLDER
        '
        Me.PLACEHOLDER.Width = 0
        '
        'PGNHeader
        '
        Me.PGNHeader.Tag = ""
        Me.PGNHeader.Text = "PGN"
        Me.PGNHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SAHeader
        '
        Me.SAHeader.Text = "SA"
        Me.SAHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CMDHeader
        '
        Me.CMDHeader.Text = "COMMAND"
        Me.CMDHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CMDHeader.Width = 90
        '
        'B2Header
        '
        Me.B2Header.Text = "B2"
        Me.B2Header.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.B2Header.Width = 40
        '
        'B3Header
        '
        Me.B3Header.Text = "B3"
        Me.B3Header.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.B3Header.Width = 40
        '
        'B4Header
        '
        Me.B4Header.Text = "B4"
        Me.B4Header.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.B4Header.Width = 40
        '
        'B5Header
        '
        Me.B5Header.Text = "B5"
        Me.B5Header.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.B5Header.Width = 40
        '
        'B6Header
        '
        Me.B6Header.Text = "B6"
        Me.B6Header.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.B6Header.Width = 40
        '
        'B7Header
        '
        Me.B7Header.Text = "B7"
        Me.B7Header.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.B7Header.Width = 40
        '
        'B8Header
        '
        Me.B8Header.Text = "B8"
        Me.B8Header.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.B8Header.Width = 40
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bClear})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(494, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'bClear
        '
        Me.bClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.bClear.Image = CType(resources.GetObject("bClear.Image"), System.Drawing.Image)
        Me.bClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bClear.Name = "bClear"
        Me.bClear.Size = New System.Drawing.Size(38, 22)
        Me.bClear.Text = "Clear"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(94, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(296, 25)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "waiting for controller activity..."
        '
        'frmMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 324)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MsgView)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmMonitor"
        Me.Text = "Block Configuration Monitor"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MsgView As System.Windows.Forms.ListView
    Friend WithEvents PGNHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents CMDHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents B2Header As System.Windows.Forms.ColumnHeader
    Friend WithEvents B3Header As System.Windows.Forms.ColumnHeader
    Friend WithEvents B4Header As System.Windows.Forms.ColumnHeader
    Friend WithEvents B5Header As System.Windows.Forms.ColumnHeader
    Friend WithEvents B6Header As System.Windows.Forms.ColumnHeader
    Friend WithEvents B7Header As System.Windows.Forms.ColumnHeader
    Friend WithEvents B8Header As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents bClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents PLACEHOLDER As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
