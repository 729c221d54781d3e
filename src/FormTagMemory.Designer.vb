<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTagMemory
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
        Me.LabelEPC = New System.Windows.Forms.Label()
        Me.TextBoxEPC = New System.Windows.Forms.TextBox()
        Me.LabelEPCbitLenght = New System.Windows.Forms.Label()
        Me.TextBoxEPCbitLenght = New System.Windows.Forms.TextBox()
        Me.TextBoxData = New System.Windows.Forms.TextBox()
        Me.ButtonRead = New System.Windows.Forms.Button()
        Me.SuspendLayout
        '
        'LabelEPC
        '
        Me.LabelEPC.AutoSize = true
        Me.LabelEPC.Location = New System.Drawing.Point(12, 15)
        Me.LabelEPC.Name = "LabelEPC"
        Me.LabelEPC.Size = New System.Drawing.Size(28, 13)
        Me.LabelEPC.TabIndex = 0
        Me.LabelEPC.Text = "EPC"
        '
        'TextBoxEPC
        '
        Me.TextBoxEPC.Location = New System.Drawing.Point(100, 12)
        Me.TextBoxEPC.Name = "TextBoxEPC"
        Me.TextBoxEPC.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxEPC.TabIndex = 1
        '
        'LabelEPCbitLenght
        '
        Me.LabelEPCbitLenght.AutoSize = true
        Me.LabelEPCbitLenght.Location = New System.Drawing.Point(12, 41)
        Me.LabelEPCbitLenght.Name = "LabelEPCbitLenght"
        Me.LabelEPCbitLenght.Size = New System.Drawing.Size(74, 13)
        Me.LabelEPCbitLenght.TabIndex = 2
        Me.LabelEPCbitLenght.Text = "EPC bit length"
        '
        'TextBoxEPCbitLenght
        '
        Me.TextBoxEPCbitLenght.Location = New System.Drawing.Point(100, 38)
        Me.TextBoxEPCbitLenght.Name = "TextBoxEPCbitLenght"
        Me.TextBoxEPCbitLenght.Size = New System.Drawing.Size(42, 20)
        Me.TextBoxEPCbitLenght.TabIndex = 3
        '
        'TextBoxData
        '
        Me.TextBoxData.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TextBoxData.Location = New System.Drawing.Point(12, 64)
        Me.TextBoxData.Multiline = true
        Me.TextBoxData.Name = "TextBoxData"
        Me.TextBoxData.Size = New System.Drawing.Size(388, 76)
        Me.TextBoxData.TabIndex = 4
        '
        'ButtonRead
        '
        Me.ButtonRead.Location = New System.Drawing.Point(313, 146)
        Me.ButtonRead.Name = "ButtonRead"
        Me.ButtonRead.Size = New System.Drawing.Size(87, 22)
        Me.ButtonRead.TabIndex = 5
        Me.ButtonRead.Text = "Read"
        Me.ButtonRead.UseVisualStyleBackColor = true
        '
        'FormTagMemory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96!, 96!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(412, 180)
        Me.Controls.Add(Me.ButtonRead)
        Me.Controls.Add(Me.TextBoxData)
        Me.Controls.Add(Me.TextBoxEPCbitLenght)
        Me.Controls.Add(Me.LabelEPCbitLenght)
        Me.Controls.Add(Me.TextBoxEPC)
        Me.Controls.Add(Me.LabelEPC)
        Me.Name = "FormTagMemory"
        Me.Text = "Tag Memory"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents LabelEPC As System.Windows.Forms.Label
    Friend WithEvents TextBoxEPC As System.Windows.Forms.TextBox
    Friend WithEvents LabelEPCbitLenght As System.Windows.Forms.Label
    Friend WithEvents TextBoxEPCbitLenght As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxData As System.Windows.Forms.TextBox
    Friend WithEvents ButtonRead As System.Windows.Forms.Button

End Class
