' Main window that Program runs after the splash; builds designer controls.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Public Class frmMain
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
