<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConditionControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.pnlCondition = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.brdRight = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge()
        Me.brdLeft = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge()
        Me.brdBottom = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge()
        Me.brdTop = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge()
        Me.pnlContents = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.lnkValue2 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.lblAnd = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cboValue2 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.txtValue2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lnkValue = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.lnkAction = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.cboValue = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.txtValue = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblTitle = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmnuActions = New ComponentFactory.Krypton.Toolkit.KryptonContextMenu()
        Me.KryptonContextMenuItems1 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems()
        Me.KryptonContextMenuItem1 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
        Me.KryptonContextMenuItem2 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
        Me.KryptonContextMenuItem3 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
        Me.KryptonContextMenuItem4 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
        Me.KryptonContextMenuItem5 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
        Me.KryptonContextMenuItem6 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
        Me.KryptonContextMenuItem7 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
        Me.KryptonContextMenuItem8 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
        CType(Me.pnlCondition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCondition.SuspendLayout()
        CType(Me.pnlContents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlContents.SuspendLayout()
        CType(Me.cboValue2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlCondition
        '
        Me.pnlCondition.Controls.Add(Me.brdRight)
        Me.pnlCondition.Controls.Add(Me.brdLeft)
        Me.pnlCondition.Controls.Add(Me.brdBottom)
        Me.pnlCondition.Controls.Add(Me.brdTop)
        Me.pnlCondition.Controls.Add(Me.pnlContents)
        Me.pnlCondition.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCondition.Location = New System.Drawing.Point(0, 0)
        Me.pnlCondition.Name = "pnlCondition"
        Me.pnlCondition.Size = New System.Drawing.Size(795, 22)
        Me.pnlCondition.TabIndex = 0
        '
        'brdRight
        '
        Me.brdRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.brdRight.Location = New System.Drawing.Point(794, 1)
        Me.brdRight.Name = "brdRight"
        Me.brdRight.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.brdRight.Size = New System.Drawing.Size(1, 20)
        Me.brdRight.Text = "KryptonBorderEdge1"
        '
        'brdLeft
        '
        Me.brdLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.brdLeft.Location = New System.Drawing.Point(0, 1)
        Me.brdLeft.Name = "brdLeft"
        Me.brdLeft.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.brdLeft.Size = New System.Drawing.Size(1, 20)
        Me.brdLeft.Text = "KryptonBorderEdge1"
        '
        'brdBottom
        '
        Me.brdBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.brdBottom.Location = New System.Drawing.Point(0, 21)
        Me.brdBottom.Name = "brdBottom"
        Me.brdBottom.Size = New System.Drawing.Size(795, 1)
        Me.brdBottom.Text = "KryptonBorderEdge1"
        '
        'brdTop
        '
        Me.brdTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.brdTop.Location = New System.Drawing.Point(0, 0)
        Me.brdTop.Name = "brdTop"
        Me.brdTop.Size = New System.Drawing.Size(795, 1)
        Me.brdTop.Text = "KryptonBorderEdge1"
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.txtValue)
        Me.pnlContents.Controls.Add(Me.txtValue2)
        Me.pnlContents.Controls.Add(Me.cboValue2)
        Me.pnlContents.Controls.Add(Me.cboValue)
        Me.pnlContents.Controls.Add(Me.lnkValue2)
        Me.pnlContents.Controls.Add(Me.lblAnd)
        Me.pnlContents.Controls.Add(Me.lnkValue)
        Me.pnlContents.Controls.Add(Me.lnkAction)
        Me.pnlContents.Controls.Add(Me.lblTitle)
        Me.pnlContents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContents.Location = New System.Drawing.Point(0, 0)
        Me.pnlContents.Name = "pnlContents"
        Me.pnlContents.Size = New System.Drawing.Size(795, 22)
        Me.pnlContents.TabIndex = 5
        '
        'lnkValue2
        '
        Me.lnkValue2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lnkValue2.Location = New System.Drawing.Point(248, 0)
        Me.lnkValue2.Name = "lnkValue2"
        Me.lnkValue2.Size = New System.Drawing.Size(88, 22)
        Me.lnkValue2.TabIndex = 7
        Me.lnkValue2.Values.Text = "<enter value>"
        Me.lnkValue2.Visible = False
        '
        'lblAnd
        '
        Me.lblAnd.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAnd.Location = New System.Drawing.Point(217, 0)
        Me.lblAnd.Name = "lblAnd"
        Me.lblAnd.Size = New System.Drawing.Size(31, 22)
        Me.lblAnd.TabIndex = 8
        Me.lblAnd.Values.Text = "and"
        Me.lblAnd.Visible = False
        '
        'cboValue2
        '
        Me.cboValue2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboValue2.DropDownWidth = 149
        Me.cboValue2.Location = New System.Drawing.Point(470, 1)
        Me.cboValue2.Name = "cboValue2"
        Me.cboValue2.Size = New System.Drawing.Size(117, 21)
        Me.cboValue2.TabIndex = 5
        Me.cboValue2.Visible = False
        '
        'txtValue2
        '
        Me.txtValue2.Location = New System.Drawing.Point(431, 1)
        Me.txtValue2.Name = "txtValue2"
        Me.txtValue2.Size = New System.Drawing.Size(118, 20)
        Me.txtValue2.TabIndex = 6
        Me.txtValue2.Visible = False
        '
        'lnkValue
        '
        Me.lnkValue.Dock = System.Windows.Forms.DockStyle.Left
        Me.lnkValue.Location = New System.Drawing.Point(129, 0)
        Me.lnkValue.Name = "lnkValue"
        Me.lnkValue.Size = New System.Drawing.Size(88, 22)
        Me.lnkValue.TabIndex = 4
        Me.lnkValue.Values.Text = "<enter value>"
        '
        'lnkAction
        '
        Me.lnkAction.Dock = System.Windows.Forms.DockStyle.Left
        Me.lnkAction.Location = New System.Drawing.Point(74, 0)
        Me.lnkAction.Name = "lnkAction"
        Me.lnkAction.Size = New System.Drawing.Size(55, 22)
        Me.lnkAction.TabIndex = 1
        Me.lnkAction.Values.Text = "Equal to"
        '
        'cboValue
        '
        Me.cboValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboValue.DropDownWidth = 149
        Me.cboValue.Location = New System.Drawing.Point(573, 1)
        Me.cboValue.Name = "cboValue"
        Me.cboValue.Size = New System.Drawing.Size(117, 21)
        Me.cboValue.TabIndex = 2
        Me.cboValue.Visible = False
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(346, 1)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(118, 20)
        Me.txtValue.TabIndex = 3
        Me.txtValue.Visible = False
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(74, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Values.Text = "<property>"
        '
        'cmnuActions
        '
        Me.cmnuActions.Items.AddRange(New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItemBase() {Me.KryptonContextMenuItems1})
        '
        'KryptonContextMenuItems1
        '
        Me.KryptonContextMenuItems1.Items.AddRange(New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItemBase() {Me.KryptonContextMenuItem1, Me.KryptonContextMenuItem2, Me.KryptonContextMenuItem3, Me.KryptonContextMenuItem4, Me.KryptonContextMenuItem5, Me.KryptonContextMenuItem6, Me.KryptonContextMenuItem7, Me.KryptonContextMenuItem8})
        '
        'KryptonContextMenuItem1
        '
        Me.KryptonContextMenuItem1.Tag = "0"
        Me.KryptonContextMenuItem1.Text = "Equal To"
        '
        'KryptonContextMenuItem2
        '
        Me.KryptonContextMenuItem2.Tag = "1"
        Me.KryptonContextMenuItem2.Text = "Not Equal"
        '
        'KryptonContextMenuItem3
        '
        Me.KryptonContextMenuItem3.Tag = "2"
        Me.KryptonContextMenuItem3.Text = "More Than"
        '
        'KryptonContextMenuItem4
        '
        Me.KryptonContextMenuItem4.Tag = "3"
        Me.KryptonContextMenuItem4.Text = "Less Than"
        '
        'KryptonContextMenuItem5
        '
        Me.KryptonContextMenuItem5.Tag = "6"
        Me.KryptonContextMenuItem5.Text = "More or Equal To"
        '
        'KryptonContextMenuItem6
        '
        Me.KryptonContextMenuItem6.Tag = "7"
        Me.KryptonContextMenuItem6.Text = "Less or Equal To"
        '
        'KryptonContextMenuItem7
        '
        Me.KryptonContextMenuItem7.Tag = "4"
        Me.KryptonContextMenuItem7.Text = "Like"
        '
        'KryptonContextMenuItem8
        '
        Me.KryptonContextMenuItem8.Tag = "5"
        Me.KryptonContextMenuItem8.Text = "Not Like"
        '
        'ConditionControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlCondition)
        Me.MaximumSize = New System.Drawing.Size(10000, 22)
        Me.MinimumSize = New System.Drawing.Size(300, 22)
        Me.Name = "ConditionControl"
        Me.Size = New System.Drawing.Size(795, 22)
        CType(Me.pnlCondition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCondition.ResumeLayout(False)
        Me.pnlCondition.PerformLayout()
        CType(Me.pnlContents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlContents.ResumeLayout(False)
        Me.pnlContents.PerformLayout()
        CType(Me.cboValue2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlCondition As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Private WithEvents lnkAction As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Private WithEvents lblTitle As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Private WithEvents txtValue As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Private WithEvents cboValue As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Private WithEvents cmnuActions As ComponentFactory.Krypton.Toolkit.KryptonContextMenu
    Friend WithEvents KryptonContextMenuItems1 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
    Friend WithEvents KryptonContextMenuItem1 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KryptonContextMenuItem2 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KryptonContextMenuItem3 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KryptonContextMenuItem4 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KryptonContextMenuItem5 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KryptonContextMenuItem6 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Private WithEvents lnkValue As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonContextMenuItem7 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KryptonContextMenuItem8 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Private WithEvents brdRight As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Private WithEvents brdLeft As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Private WithEvents brdBottom As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Private WithEvents brdTop As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents pnlContents As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Private WithEvents lnkValue2 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Private WithEvents lblAnd As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Private WithEvents cboValue2 As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Private WithEvents txtValue2 As ComponentFactory.Krypton.Toolkit.KryptonTextBox

End Class
