<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC1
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
        Me.components = New System.ComponentModel.Container()
        Me._optOnlyPrompt_1 = New System.Windows.Forms.RadioButton()
        Me._optOnlyPrompt_0 = New System.Windows.Forms.RadioButton()
        Me.chkBlankSubjectWarningWanted = New System.Windows.Forms.CheckBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.txtExceptionsList = New System.Windows.Forms.TextBox()
        Me.lblExceptionsList = New System.Windows.Forms.Label()
        Me.txtKeywordList = New C1.Win.C1Input.C1TextBox()
        Me.txtNormalAttachmentCount = New C1.Win.C1Input.C1NumericEdit()
        Me.lblNormalAttachmentCount = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1.SuspendLayout()
        Me.Picture1.SuspendLayout()
        CType(Me.txtKeywordList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNormalAttachmentCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_optOnlyPrompt_1
        '
        Me._optOnlyPrompt_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me._optOnlyPrompt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOnlyPrompt_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOnlyPrompt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optOnlyPrompt_1.Location = New System.Drawing.Point(6, 29)
        Me._optOnlyPrompt_1.Name = "_optOnlyPrompt_1"
        Me._optOnlyPrompt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOnlyPrompt_1.Size = New System.Drawing.Size(420, 18)
        Me._optOnlyPrompt_1.TabIndex = 1
        Me._optOnlyPrompt_1.TabStop = True
        Me._optOnlyPrompt_1.Text = "Only prompt if any of these keywords are found:"
        Me._optOnlyPrompt_1.UseVisualStyleBackColor = False
        '
        '_optOnlyPrompt_0
        '
        Me._optOnlyPrompt_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me._optOnlyPrompt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOnlyPrompt_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOnlyPrompt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optOnlyPrompt_0.Location = New System.Drawing.Point(6, 5)
        Me._optOnlyPrompt_0.Name = "_optOnlyPrompt_0"
        Me._optOnlyPrompt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOnlyPrompt_0.Size = New System.Drawing.Size(414, 18)
        Me._optOnlyPrompt_0.TabIndex = 0
        Me._optOnlyPrompt_0.TabStop = True
        Me._optOnlyPrompt_0.Text = "Always prompt for a reminder about attachments"
        Me._optOnlyPrompt_0.UseVisualStyleBackColor = False
        '
        'chkBlankSubjectWarningWanted
        '
        Me.chkBlankSubjectWarningWanted.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkBlankSubjectWarningWanted.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBlankSubjectWarningWanted.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBlankSubjectWarningWanted.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBlankSubjectWarningWanted.Location = New System.Drawing.Point(9, 325)
        Me.chkBlankSubjectWarningWanted.Name = "chkBlankSubjectWarningWanted"
        Me.chkBlankSubjectWarningWanted.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBlankSubjectWarningWanted.Size = New System.Drawing.Size(416, 18)
        Me.chkBlankSubjectWarningWanted.TabIndex = 2
        Me.chkBlankSubjectWarningWanted.Text = "Prompt if a message with a blank subject is being sent"
        Me.chkBlankSubjectWarningWanted.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Frame1.Controls.Add(Me.Picture1)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(0, 0)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(477, 374)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Settings"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Picture1.Controls.Add(Me.txtExceptionsList)
        Me.Picture1.Controls.Add(Me.lblExceptionsList)
        Me.Picture1.Controls.Add(Me.txtKeywordList)
        Me.Picture1.Controls.Add(Me.txtNormalAttachmentCount)
        Me.Picture1.Controls.Add(Me.lblNormalAttachmentCount)
        Me.Picture1.Controls.Add(Me.chkBlankSubjectWarningWanted)
        Me.Picture1.Controls.Add(Me._optOnlyPrompt_1)
        Me.Picture1.Controls.Add(Me._optOnlyPrompt_0)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(26, 16)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(446, 351)
        Me.Picture1.TabIndex = 3
        Me.Picture1.TabStop = True
        '
        'txtExceptionsList
        '
        Me.txtExceptionsList.Location = New System.Drawing.Point(212, 261)
        Me.txtExceptionsList.Name = "txtExceptionsList"
        Me.txtExceptionsList.Size = New System.Drawing.Size(227, 20)
        Me.txtExceptionsList.TabIndex = 13
        '
        'lblExceptionsList
        '
        Me.lblExceptionsList.AutoSize = True
        Me.lblExceptionsList.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblExceptionsList.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExceptionsList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExceptionsList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExceptionsList.Location = New System.Drawing.Point(6, 263)
        Me.lblExceptionsList.Name = "lblExceptionsList"
        Me.lblExceptionsList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExceptionsList.Size = New System.Drawing.Size(188, 13)
        Me.lblExceptionsList.TabIndex = 12
        Me.lblExceptionsList.Text = "List exceptions that should be ignored:"
        '
        'txtKeywordList
        '
        Me.txtKeywordList.AcceptsReturn = True
        Me.txtKeywordList.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtKeywordList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKeywordList.Location = New System.Drawing.Point(13, 54)
        Me.txtKeywordList.Multiline = True
        Me.txtKeywordList.Name = "txtKeywordList"
        Me.txtKeywordList.Size = New System.Drawing.Size(398, 200)
        Me.txtKeywordList.TabIndex = 11
        Me.txtKeywordList.Tag = Nothing
        Me.txtKeywordList.TextDetached = True
        Me.txtKeywordList.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.txtKeywordList.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'txtNormalAttachmentCount
        '
        Me.txtNormalAttachmentCount.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtNormalAttachmentCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNormalAttachmentCount.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNormalAttachmentCount.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.txtNormalAttachmentCount.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.txtNormalAttachmentCount.DataType = GetType(Integer)
        Me.txtNormalAttachmentCount.Location = New System.Drawing.Point(233, 288)
        Me.txtNormalAttachmentCount.Name = "txtNormalAttachmentCount"
        Me.txtNormalAttachmentCount.Size = New System.Drawing.Size(64, 18)
        Me.txtNormalAttachmentCount.TabIndex = 3
        Me.txtNormalAttachmentCount.Tag = Nothing
        Me.txtNormalAttachmentCount.Value = 0
        Me.txtNormalAttachmentCount.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.txtNormalAttachmentCount.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'lblNormalAttachmentCount
        '
        Me.lblNormalAttachmentCount.AutoSize = True
        Me.lblNormalAttachmentCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblNormalAttachmentCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNormalAttachmentCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNormalAttachmentCount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNormalAttachmentCount.Location = New System.Drawing.Point(7, 290)
        Me.lblNormalAttachmentCount.Name = "lblNormalAttachmentCount"
        Me.lblNormalAttachmentCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNormalAttachmentCount.Size = New System.Drawing.Size(203, 13)
        Me.lblNormalAttachmentCount.TabIndex = 8
        Me.lblNormalAttachmentCount.Text = "Number of files included in your signature:"
        '
        'UC1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.Controls.Add(Me.Frame1)
        Me.Name = "UC1"
        Me.Size = New System.Drawing.Size(480, 400)
        Me.Frame1.ResumeLayout(False)
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.txtKeywordList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNormalAttachmentCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _optOnlyPrompt_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _optOnlyPrompt_0 As System.Windows.Forms.RadioButton
    Friend WithEvents chkBlankSubjectWarningWanted As System.Windows.Forms.CheckBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblNormalAttachmentCount As Label
    Friend WithEvents txtNormalAttachmentCount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents txtKeywordList As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtExceptionsList As TextBox
    Friend WithEvents lblExceptionsList As Label
End Class
