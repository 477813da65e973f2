<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Md5FileCalculator
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnKiesMap = New System.Windows.Forms.Button
        Me.lstBestanden = New System.Windows.Forms.ListBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'btnKiesMap
        '
        Me.btnKiesMap.Location = New System.Drawing.Point(12, 12)
        Me.btnKiesMap.Name = "btnKiesMap"
        Me.btnKiesMap.Size = New System.Drawing.Size(100, 23)
        Me.btnKiesMap.TabIndex = 0
        Me.btnKiesMap.Text = "Kies map..."
        '
        'lstBestanden
        '
        Me.lstBestanden.FormattingEnabled = True
        Me.lstBestanden.HorizontalScrollbar = True
        Me.lstBestanden.Location = New System.Drawing.Point(12, 43)
        Me.lstBestanden.Name = "lstBestanden"
        Me.lstBestanden.Size = New System.Drawing.Size(660, 407)
        Me.lstBestanden.TabIndex = 1
        '
        'Md5FileCalculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(684, 462)
        Me.Controls.Add(Me.lstBestanden)
        Me.Controls.Add(Me.btnKiesMap)
        Me.Name = "Md5FileCalculator"
        Me.Text = "Md5 Integrity Map Checker"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnKiesMap As System.Windows.Forms.Button
    Friend WithEvents lstBestanden As System.Windows.Forms.ListBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
