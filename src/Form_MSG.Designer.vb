<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_MSG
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
        Me.Label_MSG = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_MSG
        '
        Me.Label_MSG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_MSG.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_MSG.Location = New System.Drawing.Point(12, 15)
        Me.Label_MSG.Name = "Label_MSG"
        Me.Label_MSG.Size = New System.Drawing.Size(260, 40)
        Me.Label_MSG.TabIndex = 0
        Me.Label_MSG.Text = "ALTIMETER M MEMORY FORMATTED"
        Me.Label_MSG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_OK
        '
        Me.Button_OK.BackColor = System.Drawing.Color.Green
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_OK.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Button_OK.Location = New System.Drawing.Point(104, 65)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(75, 25)
        Me.Button_OK.TabIndex = 1
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = False
        '
        'Form_MSG
        '
        Me.AcceptButton = Me.Button_OK
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(284, 102)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Label_MSG)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_MSG"
        Me.ShowInTaskbar = False
        Me.Text = "MESSAGE"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_MSG As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
End Class
