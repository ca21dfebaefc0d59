<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class importmsg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(importmsg))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lvwMsg = New System.Windows.Forms.ListView
        Me.clmsno = New System.Windows.Forms.ColumnHeader
        Me.clmMessages = New System.Windows.Forms.ColumnHeader
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnCancel)
        Me.GroupBox1.Controls.Add(Me.btnOK)
        Me.GroupBox1.Controls.Add(Me.lvwMsg)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(604, 314)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(508, 278)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(417, 278)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lvwMsg
        '
        Me.lvwMsg.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvwMsg.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmsno, Me.clmMessages})
        Me.lvwMsg.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwMsg.FullRowSelect = True
        Me.lvwMsg.GridLines = True
        Me.lvwMsg.HideSelection = False
        Me.lvwMsg.HotTracking = True
        Me.lvwMsg.HoverSelection = True
        Me.lvwMsg.Location = New System.Drawing.Point(15, 21)
        Me.lvwMsg.Name = "lvwMsg"
        Me.lvwMsg.Size = New System.Drawing.Size(568, 251)
        Me.lvwMsg.TabIndex = 3
        Me.lvwMsg.UseCompatibleStateImageBehavior = False
        Me.lvwMsg.View = System.Windows.Forms.View.Details
        '
        'clmsno
        '
        Me.clmsno.Text = "Sr.#"
        Me.clmsno.Width = 37
        '
        'clmMessages
        '
        Me.clmMessages.Text = "Message"
        Me.clmMessages.Width = 521
        '
        'importmsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(631, 335)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(647, 373)
        Me.MinimumSize = New System.Drawing.Size(647, 373)
        Me.Name = "importmsg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Messages"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lvwMsg As System.Windows.Forms.ListView
    Friend WithEvents clmsno As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmMessages As System.Windows.Forms.ColumnHeader
End Class
