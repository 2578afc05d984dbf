Partial Class frmExample
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
    Friend WithEvents ChildImage As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents MASK As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents System1 As AxMatrox.ActiveMIL.AxMSystem
    Friend WithEvents ImageDestination As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmExample))
        Me.Application = New AxMatrox.ActiveMIL.AxMApplication()
        Me.System1 = New AxMatrox.ActiveMIL.AxMSystem()
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage()
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay()
        Me.lblStep = New System.Windows.Forms.Label()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.ChildImage = New AxMatrox.ActiveMIL.AxMImage()
        Me.ImageDestination = New AxMatrox.ActiveMIL.AxMImage()
        Me.MASK = New AxMatrox.ActiveMIL.AxMImage()
        CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChildImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageDestination, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MASK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Application
        '
        Me.Application.Enabled = True
        Me.Application.Location = New System.Drawing.Point(496, 136)
        Me.Application.Name = "Application"
        Me.Application.OcxState = CType(resources.GetObject("Application.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Application.Size = New System.Drawing.Size(32, 32)
        Me.Application.TabIndex = 0
        Me.Application.Visible = False
        '
        'System1
        '
        Me.System1.Enabled = True
        Me.System1.Location = New System.Drawing.Point(496, 168)
        Me.System1.Name = "System1"
        Me.System1.OcxState = CType(resources.GetObject("System1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.System1.Size = New System.Drawing.Size(32, 32)
        Me.System1.TabIndex = 1
        Me.System1.Visible = False
        '
        'ImageBuffer
        '
        Me.ImageBuffer.Enabled = True
        Me.ImageBuffer.Location = New System.Drawing.Point(496, 200)
        Me.ImageBuffer.Name = "ImageBuffer"
        Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
        Me.ImageBuffer.TabIndex = 2
        Me.ImageBuffer.Visible = False
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Image = Me.ImageDestination
        Me.Display.Location = New System.Drawing.Point(8, 128)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Size = New System.Drawing.Size(480, 328)
        Me.Display.TabIndex = 5
        '
        'lblStep
        '
        Me.lblStep.Location = New System.Drawing.Point(8, 8)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(100, 16)
        Me.lblStep.TabIndex = 8
        Me.lblStep.Text = "Step 1"
        '
        'lblComment
        '
        Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblComment.Location = New System.Drawing.Point(8, 24)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(400, 48)
        Me.lblComment.TabIndex = 9
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(416, 24)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.TabIndex = 10
        Me.cmdNext.Tag = "1"
        Me.cmdNext.Text = "Exit"
        '
        'ChildImage
        '
        Me.ChildImage.Enabled = True
        Me.ChildImage.Location = New System.Drawing.Point(496, 232)
        Me.ChildImage.Name = "ChildImage"
        Me.ChildImage.OcxState = CType(resources.GetObject("ChildImage.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ChildImage.ParentImage = Me.ImageBuffer
        Me.ChildImage.Size = New System.Drawing.Size(32, 32)
        Me.ChildImage.SizeX = 100
        Me.ChildImage.SizeY = 100
        Me.ChildImage.TabIndex = 11
        '
        'ImageDestination
        '
        Me.ImageDestination.Enabled = True
        Me.ImageDestination.Location = New System.Drawing.Point(496, 272)
        Me.ImageDestination.Name = "ImageDestination"
        Me.ImageDestination.OcxState = CType(resources.GetObject("ImageDestination.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageDestination.Size = New System.Drawing.Size(32, 32)
        Me.ImageDestination.SizeX = 256
        Me.ImageDestination.SizeY = 240
        Me.ImageDestination.TabIndex = 12
        '
        'MASK
        '
        Me.MASK.Enabled = True
        Me.MASK.Location = New System.Drawing.Point(496, 424)
        Me.MASK.Name = "MASK"
        Me.MASK.OcxState = CType(resources.GetObject("MASK.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MASK.Size = New System.Drawing.Size(32, 32)
        Me.MASK.TabIndex = 13
        '
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(586, 504)
        Me.Controls.Add(Me.MASK)
        Me.Controls.Add(Me.ImageDestination)
        Me.Controls.Add(Me.ChildImage)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.Display)
        Me.Controls.Add(Me.ImageBuffer)
        Me.Controls.Add(Me.System1)
        Me.Controls.Add(Me.Application)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExample"
        Me.Text = "MDigAutoFocus"
        CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChildImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageDestination, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MASK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
