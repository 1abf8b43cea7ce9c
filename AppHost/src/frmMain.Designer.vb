Imports csLib.Windows.Framework
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits frmMetroAppMain

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        CType(pnlPageGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        pnlPageGroup.SuspendLayout()
        CType(pnlPageGroupHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        pnlPageGroupHeader.SuspendLayout()
        CType(popupContainerSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        popupContainerSettings.SuspendLayout()
        CType(popupContainerUser, System.ComponentModel.ISupportInitialize).BeginInit()
        popupContainerUser.SuspendLayout()
        CType(picUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tileContainer
        '
        Me.tileContainer.AppearanceItem.Normal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tileContainer.AppearanceItem.Normal.Options.UseFont = True
        Me.tileContainer.Location = New System.Drawing.Point(0, 41)
        Me.tileContainer.Size = New System.Drawing.Size(553, 158)
        '
        'pnlPageGroup
        '
        Me.pnlPageGroup.Location = New System.Drawing.Point(553, 22)
        Me.pnlPageGroup.Size = New System.Drawing.Size(0, 199)
        '
        'pnlPageImage
        '
        Me.pnlPageImage.Location = New System.Drawing.Point(0, 41)
        Me.pnlPageImage.Size = New System.Drawing.Size(0, 158)
        '
        'pnlPageGroupHeader
        '
        Me.pnlPageGroupHeader.Size = New System.Drawing.Size(0, 41)
        '
        'lblPageTitle
        '
        Me.lblPageTitle.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.lblPageTitle.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        '
        'lblMainFormTitle
        '
        Me.lblMainFormTitle.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.lblMainFormTitle.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblMainFormTitle.Size = New System.Drawing.Size(410, 41)
        Me.lblMainFormTitle.Text = "Application Workspace"
        '
        'btnBack
        '
        Me.btnBack.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.btnBack.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.btnBack.Appearance.BorderColor = System.Drawing.Color.Transparent
        Me.btnBack.Appearance.Options.UseBackColor = True
        Me.btnBack.Appearance.Options.UseBorderColor = True
        Me.btnBack.Size = New System.Drawing.Size(38, 41)
        '
        'btnHome
        '
        Me.btnHome.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.btnHome.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.btnHome.Appearance.BorderColor = System.Drawing.Color.Transparent
        Me.btnHome.Appearance.Options.UseBackColor = True
        Me.btnHome.Appearance.Options.UseBorderColor = True
        Me.btnHome.Size = New System.Drawing.Size(38, 41)
        '
        'btnUser
        '
        Me.btnUser.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.btnUser.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.btnUser.Appearance.BorderColor = System.Drawing.Color.Transparent
        Me.btnUser.Appearance.Options.UseBackColor = True
        Me.btnUser.Appearance.Options.UseBorderColor = True
        Me.btnUser.Appearance.Options.UseTextOptions = True
        Me.btnUser.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.btnUser.Size = New System.Drawing.Size(105, 41)
        '
        'btnSettings
        '
        Me.btnSettings.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.btnSettings.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.btnSettings.Appearance.BorderColor = System.Drawing.Color.Transparent
        Me.btnSettings.Appearance.Options.UseBackColor = True
        Me.btnSettings.Appearance.Options.UseBorderColor = True
        Me.btnSettings.Size = New System.Drawing.Size(38, 41)
        '
        'PageGroupButton
        '
        Me.PageGroupButton.Location = New System.Drawing.Point(-120, 0)
        Me.PageGroupButton.Size = New System.Drawing.Size(120, 41)
        '
        'popupContainerSettings
        '
        Me.popupContainerSettings.Location = New System.Drawing.Point(12, 50)
        Me.popupContainerSettings.Size = New System.Drawing.Size(279, 426)
        '
        'lblLanguage
        '
        Me.lblLanguage.Location = New System.Drawing.Point(18, 160)
        '
        'lblSkin
        '
        Me.lblSkin.Location = New System.Drawing.Point(18, 296)
        '
        'popupContainerUser
        '
        Me.popupContainerUser.Location = New System.Drawing.Point(297, 51)
        '
        'btnLogout
        '
        Me.btnLogout.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.btnLogout.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.btnLogout.Appearance.Options.UseBackColor = True
        Me.btnLogout.Location = New System.Drawing.Point(131, 94)
        Me.btnLogout.Size = New System.Drawing.Size(117, 34)
        '
        'btnChangePassword
        '
        Me.btnChangePassword.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.btnChangePassword.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.btnChangePassword.Appearance.Options.UseBackColor = True
        Me.btnChangePassword.Location = New System.Drawing.Point(131, 36)
        Me.btnChangePassword.Size = New System.Drawing.Size(117, 33)
        '
        'btnUserProfile
        '
        Me.btnUserProfile.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.btnUserProfile.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.btnUserProfile.Appearance.Options.UseBackColor = True
        Me.btnUserProfile.Size = New System.Drawing.Size(117, 34)
        '
        'lblNoteOnToggleToolBar
        '
        Me.lblNoteOnToggleToolBar.Location = New System.Drawing.Point(19, 78)
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(442, 246)
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.Text = "Application Workspace"
        CType(pnlPageGroup, System.ComponentModel.ISupportInitialize).EndInit()
        pnlPageGroup.ResumeLayout(False)
        CType(pnlPageGroupHeader, System.ComponentModel.ISupportInitialize).EndInit()
        pnlPageGroupHeader.ResumeLayout(False)
        pnlPageGroupHeader.PerformLayout()
        CType(popupContainerSettings, System.ComponentModel.ISupportInitialize).EndInit()
        popupContainerSettings.ResumeLayout(False)
        popupContainerSettings.PerformLayout()
        CType(popupContainerUser, System.ComponentModel.ISupportInitialize).EndInit()
        popupContainerUser.ResumeLayout(False)
        CType(picUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
