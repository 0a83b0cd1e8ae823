<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnShow = New System.Windows.Forms.Button()
        Me.txtTextPath = New System.Windows.Forms.TextBox()
        Me.btnTextChoose = New System.Windows.Forms.Button()
        Me.txtShow = New System.Windows.Forms.TextBox()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.lblCalranix = New System.Windows.Forms.LinkLabel()
        Me.btnShowSpace = New System.Windows.Forms.Button()
        Me.wbrInternet = New System.Windows.Forms.WebBrowser()
        Me.btnShidrug = New System.Windows.Forms.Button()
        Me.lblCurrentVersion = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnShow
        '
        Me.btnShow.Location = New System.Drawing.Point(332, 38)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(235, 23)
        Me.btnShow.TabIndex = 0
        Me.btnShow.Text = "Show Results With a Comma Separator"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'txtTextPath
        '
        Me.txtTextPath.Enabled = False
        Me.txtTextPath.Location = New System.Drawing.Point(150, 58)
        Me.txtTextPath.Name = "txtTextPath"
        Me.txtTextPath.Size = New System.Drawing.Size(160, 20)
        Me.txtTextPath.TabIndex = 2
        '
        'btnTextChoose
        '
        Me.btnTextChoose.Location = New System.Drawing.Point(12, 38)
        Me.btnTextChoose.Name = "btnTextChoose"
        Me.btnTextChoose.Size = New System.Drawing.Size(129, 53)
        Me.btnTextChoose.TabIndex = 3
        Me.btnTextChoose.Text = "Choose Text File..."
        Me.btnTextChoose.UseVisualStyleBackColor = True
        '
        'txtShow
        '
        Me.txtShow.Location = New System.Drawing.Point(12, 97)
        Me.txtShow.Multiline = True
        Me.txtShow.Name = "txtShow"
        Me.txtShow.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtShow.Size = New System.Drawing.Size(555, 206)
        Me.txtShow.TabIndex = 4
        Me.txtShow.Text = "samplesoft"
        Me.txtShow.Visible = False
        '
        'btnCopy
        '
        Me.btnCopy.Location = New System.Drawing.Point(403, 309)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(164, 23)
        Me.btnCopy.TabIndex = 5
        Me.btnCopy.Text = "Copy Results To Memory"
        Me.btnCopy.UseVisualStyleBackColor = True
        Me.btnCopy.Visible = False
        '
        'lblCalranix
        '
        Me.lblCalranix.AutoSize = True
        Me.lblCalranix.Font = New System.Drawing.Font("David", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblCalranix.Location = New System.Drawing.Point(121, 9)
        Me.lblCalranix.Name = "lblCalranix"
        Me.lblCalranix.Size = New System.Drawing.Size(338, 20)
        Me.lblCalranix.TabIndex = 6
        Me.lblCalranix.TabStop = True
        Me.lblCalranix.Text = "Comma-Tags Free Software - by: Samplesoft"
        '
        'btnShowSpace
        '
        Me.btnShowSpace.Location = New System.Drawing.Point(332, 68)
        Me.btnShowSpace.Name = "btnShowSpace"
        Me.btnShowSpace.Size = New System.Drawing.Size(235, 23)
        Me.btnShowSpace.TabIndex = 7
        Me.btnShowSpace.Text = "Show Results With a Space Separator"
        Me.btnShowSpace.UseVisualStyleBackColor = True
        '
        'wbrInternet
        '
        Me.wbrInternet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.wbrInternet.Location = New System.Drawing.Point(12, 338)
        Me.wbrInternet.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbrInternet.Name = "wbrInternet"
        Me.wbrInternet.ScriptErrorsSuppressed = True
        Me.wbrInternet.Size = New System.Drawing.Size(555, 149)
        Me.wbrInternet.TabIndex = 285
        '
        'btnShidrug
        '
        Me.btnShidrug.ForeColor = System.Drawing.Color.DarkRed
        Me.btnShidrug.Location = New System.Drawing.Point(12, 309)
        Me.btnShidrug.Name = "btnShidrug"
        Me.btnShidrug.Size = New System.Drawing.Size(189, 21)
        Me.btnShidrug.TabIndex = 298
        Me.btnShidrug.Text = "For New Version - Click Here"
        Me.btnShidrug.UseVisualStyleBackColor = True
        '
        'lblCurrentVersion
        '
        Me.lblCurrentVersion.AutoSize = True
        Me.lblCurrentVersion.Location = New System.Drawing.Point(207, 313)
        Me.lblCurrentVersion.Name = "lblCurrentVersion"
        Me.lblCurrentVersion.Size = New System.Drawing.Size(49, 13)
        Me.lblCurrentVersion.TabIndex = 299
        Me.lblCurrentVersion.Text = "00.00.00"
        Me.lblCurrentVersion.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Azure
        Me.ClientSize = New System.Drawing.Size(576, 499)
        Me.Controls.Add(Me.lblCurrentVersion)
        Me.Controls.Add(Me.btnShidrug)
        Me.Controls.Add(Me.wbrInternet)
        Me.Controls.Add(Me.btnShowSpace)
        Me.Controls.Add(Me.lblCalranix)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.txtShow)
        Me.Controls.Add(Me.btnTextChoose)
        Me.Controls.Add(Me.txtTextPath)
        Me.Controls.Add(Me.btnShow)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comma-Tags"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents txtTextPath As System.Windows.Forms.TextBox
    Friend WithEvents btnTextChoose As System.Windows.Forms.Button
    Friend WithEvents txtShow As System.Windows.Forms.TextBox
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents lblCalranix As System.Windows.Forms.LinkLabel
    Friend WithEvents btnShowSpace As System.Windows.Forms.Button
    Friend WithEvents wbrInternet As System.Windows.Forms.WebBrowser
    Friend WithEvents btnShidrug As System.Windows.Forms.Button
    Friend WithEvents lblCurrentVersion As System.Windows.Forms.Label

End Class
