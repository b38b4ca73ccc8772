<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TDXLdr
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
        Me.Btn_SelectQS = New System.Windows.Forms.Button()
        Me.Btn_StartTrade = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Btn_SelectQS
        '
        Me.Btn_SelectQS.Location = New System.Drawing.Point(12, 12)
        Me.Btn_SelectQS.Name = "Btn_SelectQS"
        Me.Btn_SelectQS.Size = New System.Drawing.Size(100, 30)
        Me.Btn_SelectQS.TabIndex = 0
        Me.Btn_SelectQS.Text = "选择券商"
        Me.Btn_SelectQS.UseVisualStyleBackColor = True
        '
        'Btn_StartTrade
        '
        Me.Btn_StartTrade.Location = New System.Drawing.Point(118, 12)
        Me.Btn_StartTrade.Name = "Btn_StartTrade"
        Me.Btn_StartTrade.Size = New System.Drawing.Size(100, 30)
        Me.Btn_StartTrade.TabIndex = 1
        Me.Btn_StartTrade.Text = "启动交易"
        Me.Btn_StartTrade.UseVisualStyleBackColor = True
        '
        'TDXLdr
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(230, 54)
        Me.Controls.Add(Me.Btn_SelectQS)
        Me.Controls.Add(Me.Btn_StartTrade)
        Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "TDXLdr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "交易启动"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_SelectQS As System.Windows.Forms.Button
    Friend WithEvents Btn_StartTrade As System.Windows.Forms.Button
End Class
