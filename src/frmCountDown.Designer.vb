<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCountDown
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

    Friend WithEvents txtCount As System.Windows.Forms.Label
    Friend WithEvents tmrCountDwn As System.Windows.Forms.Timer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCountDown))
        Me.txtCount = New System.Windows.Forms.Label
        Me.tmrCountDwn = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'txtCount
        '
        Me.txtCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCount.Font = New System.Drawing.Font("Arial", 172.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCount.ForeColor = System.Drawing.Color.Red
        Me.txtCount.Location = New System.Drawing.Point(0, 0)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(678, 252)
        Me.txtCount.TabIndex = 0
        Me.txtCount.Text = "5"
        Me.txtCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrCountDwn
        '
        Me.tmrCountDwn.Interval = 1000
        '
        'frmCountDown
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(678, 252)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtCount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCountDown"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TransparencyKey = System.Drawing.Color.White
        Me.ResumeLayout(False)

    End Sub

End Class
