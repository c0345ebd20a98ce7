<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPaceUnitCompare
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblRecSampPerSec = New System.Windows.Forms.Label()
        Me.lblRecDistance = New System.Windows.Forms.Label()
        Me.lblRecSpeed = New System.Windows.Forms.Label()
        Me.lblRecWork = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblCurWork = New System.Windows.Forms.Label()
        Me.lblCurSpeed = New System.Windows.Forms.Label()
        Me.lblCurDistance = New System.Windows.Forms.Label()
        Me.lblCurSampPerSec = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblRecWeight = New System.Windows.Forms.Label()
        Me.lblCurWeight = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(287, 251)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(421, 48)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "The recorded event has a different pace duration than the one on this unit.  Pleas" & _
            "e choose the correct unit to accept work completed during this recording."
        '
        'lblRecSampPerSec
        '
        Me.lblRecSampPerSec.Location = New System.Drawing.Point(122, 80)
        Me.lblRecSampPerSec.Name = "lblRecSampPerSec"
        Me.lblRecSampPerSec.Size = New System.Drawing.Size(121, 14)
        Me.lblRecSampPerSec.TabIndex = 2
        Me.lblRecSampPerSec.Text = "Samples per Sec"
        '
        'lblRecDistance
        '
        Me.lblRecDistance.Location = New System.Drawing.Point(122, 112)
        Me.lblRecDistance.Name = "lblRecDistance"
        Me.lblRecDistance.Size = New System.Drawing.Size(121, 14)
        Me.lblRecDistance.TabIndex = 5
        Me.lblRecDistance.Text = "Distance"
        '
        'lblRecSpeed
        '
        Me.lblRecSpeed.Location = New System.Drawing.Point(122, 128)
        Me.lblRecSpeed.Name = "lblRecSpeed"
        Me.lblRecSpeed.Size = New System.Drawing.Size(121, 14)
        Me.lblRecSpeed.TabIndex = 6
        Me.lblRecSpeed.Text = "Speed"
        '
        'lblRecWork
        '
        Me.lblRecWork.Location = New System.Drawing.Point(122, 144)
        Me.lblRecWork.Name = "lblRecWork"
        Me.lblRecWork.Size = New System.Drawing.Size(121, 14)
        Me.lblRecWork.TabIndex = 7
        Me.lblRecWork.Text = "Work"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(15, 203)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(418, 43)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Note: It will be necessary to right-click the event on the Graphical or Numerical" & _
            " Analysis screens and choose ""Accept Work"" in order to accept work for the record" & _
            "ed event."
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(122, 57)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 21)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Unit Values"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(277, 57)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 21)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Event Values"
        '
        'lblCurWork
        '
        Me.lblCurWork.Location = New System.Drawing.Point(277, 144)
        Me.lblCurWork.Name = "lblCurWork"
        Me.lblCurWork.Size = New System.Drawing.Size(126, 14)
        Me.lblCurWork.TabIndex = 16
        Me.lblCurWork.Text = "Work"
        '
        'lblCurSpeed
        '
        Me.lblCurSpeed.Location = New System.Drawing.Point(277, 128)
        Me.lblCurSpeed.Name = "lblCurSpeed"
        Me.lblCurSpeed.Size = New System.Drawing.Size(126, 14)
        Me.lblCurSpeed.TabIndex = 15
        Me.lblCurSpeed.Text = "Speed"
        '
        'lblCurDistance
        '
        Me.lblCurDistance.Location = New System.Drawing.Point(277, 112)
        Me.lblCurDistance.Name = "lblCurDistance"
        Me.lblCurDistance.Size = New System.Drawing.Size(126, 14)
        Me.lblCurDistance.TabIndex = 14
        Me.lblCurDistance.Text = "Distance"
        '
        'lblCurSampPerSec
        '
        Me.lblCurSampPerSec.Location = New System.Drawing.Point(277, 80)
        Me.lblCurSampPerSec.Name = "lblCurSampPerSec"
        Me.lblCurSampPerSec.Size = New System.Drawing.Size(126, 14)
        Me.lblCurSampPerSec.TabIndex = 11
        Me.lblCurSampPerSec.Text = "Samples per Sec"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(12, 80)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(112, 14)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "Pace Duration"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(12, 110)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(112, 14)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "Target Distance"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(12, 140)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(112, 14)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Target Work"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(12, 125)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(112, 14)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "Target Speed"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 14)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Target Weight"
        '
        'lblRecWeight
        '
        Me.lblRecWeight.Location = New System.Drawing.Point(122, 96)
        Me.lblRecWeight.Name = "lblRecWeight"
        Me.lblRecWeight.Size = New System.Drawing.Size(121, 14)
        Me.lblRecWeight.TabIndex = 27
        Me.lblRecWeight.Text = "Work"
        '
        'lblCurWeight
        '
        Me.lblCurWeight.Location = New System.Drawing.Point(277, 96)
        Me.lblCurWeight.Name = "lblCurWeight"
        Me.lblCurWeight.Size = New System.Drawing.Size(126, 14)
        Me.lblCurWeight.TabIndex = 26
        Me.lblCurWeight.Text = "Work"
        '
        'frmPaceUnitCompare
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(445, 292)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblRecWeight)
        Me.Controls.Add(Me.lblCurWeight)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lblCurWork)
        Me.Controls.Add(Me.lblCurSpeed)
        Me.Controls.Add(Me.lblCurDistance)
        Me.Controls.Add(Me.lblCurSampPerSec)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblRecWork)
        Me.Controls.Add(Me.lblRecSpeed)
        Me.Controls.Add(Me.lblRecDistance)
        Me.Controls.Add(Me.lblRecSampPerSec)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPaceUnitCompare"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Problem Record Menu"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblRecSampPerSec As System.Windows.Forms.Label
    Friend WithEvents lblRecDistance As System.Windows.Forms.Label
    Friend WithEvents lblRecSpeed As System.Windows.Forms.Label
    Friend WithEvents lblRecWork As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblCurWork As System.Windows.Forms.Label
    Friend WithEvents lblCurSpeed As System.Windows.Forms.Label
    Friend WithEvents lblCurDistance As System.Windows.Forms.Label
    Friend WithEvents lblCurSampPerSec As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblRecWeight As System.Windows.Forms.Label
    Friend WithEvents lblCurWeight As System.Windows.Forms.Label

End Class
