<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBBS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lstBBS As System.Windows.Forms.ListBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmBBS))
        Me.lstBBS = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'lstBBS
        '
        Me.lstBBS.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lstBBS.Location = New System.Drawing.Point(8, 8)
        Me.lstBBS.Name = "lstBBS"
        Me.lstBBS.Size = New System.Drawing.Size(600, 277)
        Me.lstBBS.TabIndex = 0
        '
        'frmBBS
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(616, 294)
        Me.Controls.Add(Me.lstBBS)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBBS"
        Me.Text = "DigiWaiter release notes"
        Me.ResumeLayout(False)

    End Sub

End Class
