Partial Class AutoUpdateUI
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Progressbar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblNewFiles As System.Windows.Forms.Label
    Friend WithEvents lstFilesneedsUpdate As System.Windows.Forms.ListView
    Friend WithEvents btnUpdateLater As System.Windows.Forms.Button
    Friend WithEvents btnUpdateNow As System.Windows.Forms.Button
    Friend WithEvents autoBackup As System.Windows.Forms.CheckBox
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents GroupBox As System.Windows.Forms.GroupBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoUpdateUI))
        Me.Progressbar = New System.Windows.Forms.ProgressBar
        Me.lblNewFiles = New System.Windows.Forms.Label
        Me.lstFilesneedsUpdate = New System.Windows.Forms.ListView
        Me.btnUpdateLater = New System.Windows.Forms.Button
        Me.btnUpdateNow = New System.Windows.Forms.Button
        Me.GroupBox = New System.Windows.Forms.GroupBox
        Me.autoBackup = New System.Windows.Forms.CheckBox
        Me.StatusBar = New System.Windows.Forms.StatusBar
        Me.GroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'Progressbar
        '
        resources.ApplyResources(Me.Progressbar, "Progressbar")
        Me.Progressbar.Name = "Progressbar"
        '
        'lblNewFiles
        '
        resources.ApplyResources(Me.lblNewFiles, "lblNewFiles")
        Me.lblNewFiles.Name = "lblNewFiles"
        '
        'lstFilesneedsUpdate
        '
        resources.ApplyResources(Me.lstFilesneedsUpdate, "lstFilesneedsUpdate")
        Me.lstFilesneedsUpdate.MultiSelect = False
        Me.lstFilesneedsUpdate.Name = "lstFilesneedsUpdate"
        Me.lstFilesneedsUpdate.UseCompatibleStateImageBehavior = False
        Me.lstFilesneedsUpdate.View = System.Windows.Forms.View.List
        '
        'btnUpdateLater
        '
        resources.ApplyResources(Me.btnUpdateLater, "btnUpdateLater")
        Me.btnUpdateLater.Name = "btnUpdateLater"
        '
        'btnUpdateNow
        '
        resources.ApplyResources(Me.btnUpdateNow, "btnUpdateNow")
        Me.btnUpdateNow.Name = "btnUpdateNow"
        '
        'GroupBox
        '
        Me.GroupBox.Controls.Add(Me.btnUpdateLater)
        Me.GroupBox.Controls.Add(Me.autoBackup)
        Me.GroupBox.Controls.Add(Me.btnUpdateNow)
        resources.ApplyResources(Me.GroupBox, "GroupBox")
        Me.GroupBox.Name = "GroupBox"
        Me.GroupBox.TabStop = False
        '
        'autoBackup
        '
        resources.ApplyResources(Me.autoBackup, "autoBackup")
        Me.autoBackup.Checked = True
        Me.autoBackup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.autoBackup.Name = "autoBackup"
        Me.autoBackup.UseVisualStyleBackColor = True
        '
        'StatusBar
        '
        resources.ApplyResources(Me.StatusBar, "StatusBar")
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.SizingGrip = False
        '
        'AutoUpdateUI
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.Progressbar)
        Me.Controls.Add(Me.lblNewFiles)
        Me.Controls.Add(Me.lstFilesneedsUpdate)
        Me.Controls.Add(Me.GroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "AutoUpdateUI"
        Me.GroupBox.ResumeLayout(False)
        Me.GroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
