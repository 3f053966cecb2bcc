Partial Class frmScheduler
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents MsnPopUpAlert2Ctl1 As iComponentSuite.MSNPopUpAlert2Ctl
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents btnSchedule As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtProdID As System.Windows.Forms.TextBox

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScheduler))
        Me.lblHelp = New System.Windows.Forms.Label
        Me.MsnPopUpAlert2Ctl1 = New iComponentSuite.MSNPopUpAlert2Ctl
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtProdID = New System.Windows.Forms.TextBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.btnSchedule = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHelp
        '
        resources.ApplyResources(Me.lblHelp, "lblHelp")
        Me.lblHelp.Name = "lblHelp"
        '
        'MsnPopUpAlert2Ctl1
        '
        Me.MsnPopUpAlert2Ctl1.BackColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.MsnPopUpAlert2Ctl1, "MsnPopUpAlert2Ctl1")
        Me.MsnPopUpAlert2Ctl1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.MsnPopUpAlert2Ctl1.Name = "MsnPopUpAlert2Ctl1"
        Me.MsnPopUpAlert2Ctl1.ShowCloseButton = True
        Me.MsnPopUpAlert2Ctl1.TextAlignment = iComponentSuite.MSNPopUpAlert2Ctl.TextAlignments.MiddleLeft
        Me.MsnPopUpAlert2Ctl1.TextAsHyperlink = True
        Me.MsnPopUpAlert2Ctl1.TextCursorIcon = System.Windows.Forms.Cursors.Default
        Me.MsnPopUpAlert2Ctl1.TextForceAntiAlias = False
        Me.MsnPopUpAlert2Ctl1.TitleAlignment = System.Drawing.StringAlignment.Near
        Me.MsnPopUpAlert2Ctl1.TitleFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.MsnPopUpAlert2Ctl1.TitleForceAntiAlias = False
        Me.MsnPopUpAlert2Ctl1.TitleForeColor = System.Drawing.Color.MidnightBlue
        Me.MsnPopUpAlert2Ctl1.TitleImage = Nothing
        Me.MsnPopUpAlert2Ctl1.TitleShadow = False
        Me.MsnPopUpAlert2Ctl1.TitleShadowColor = System.Drawing.Color.Black
        Me.MsnPopUpAlert2Ctl1.TitleShadowOpacity = 20
        Me.MsnPopUpAlert2Ctl1.TitleText = "Information"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtProdID)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtEmail)
        Me.Panel1.Controls.Add(Me.txtName)
        Me.Panel1.Controls.Add(Me.btnSchedule)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtProdID
        '
        resources.ApplyResources(Me.txtProdID, "txtProdID")
        Me.txtProdID.Name = "txtProdID"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.AllowDrop = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtEmail
        '
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.Name = "txtEmail"
        '
        'txtName
        '
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.Name = "txtName"
        '
        'btnSchedule
        '
        resources.ApplyResources(Me.btnSchedule, "btnSchedule")
        Me.btnSchedule.Name = "btnSchedule"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmScheduler
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MsnPopUpAlert2Ctl1)
        Me.Controls.Add(Me.lblHelp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmScheduler"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
