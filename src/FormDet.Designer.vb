Partial Class FormDet
    Inherits System.Windows.Forms.Form

    'Formular overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    Private VCaz As String = "abcdefghijklmnopqrstuvwxyz"
    Private VCA As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    Private VC0 As String = "0123456789"
    Private VCfn As String = VCaz & VCA & VC0 & "#&`-,. "
    Private VCxmtrcity As String = VCaz & VCA & VC0 & "`-. "
    Private VClat As String = VC0 & "-."
    Private VCitu As String = VC0 & ""
    Private VCgrid As String = VCaz & VCA & VC0 & ""
    Private VCsota As String = VCaz & VCA & VC0 & "/-"
    Private VCsatname As String = VCaz & VCA & VC0 & "-/ "
    Private VCqslman As String = VCaz & VCA & VC0 & ""
    Private VCdateD As String = VC0 & "-"
    Private VCdateS As String = VC0 & "/"
    Private VCcall As String = VCaz & VCA & VC0 & ""
    Private VCphone As String = VCaz & VCA & VC0 & "()-/ "
    Private VCemail As String = VCaz & VCA & VC0 & "@. "
    Private VCweb As String = VCaz & VCA & VC0 & ":/-.#_ "
    Private VCmyrig As String = VCaz & VCA & VC0 & "()- "
    Private VCmyant As String = VCaz & VCA & VC0 & "()-. "
    Private VCmyloc As String = VCaz & VCA & VC0 & "()`-. "
    Private VCmypower As String = VCaz & VCA & VC0 & "()-. "
    Private VChomestreet As String = VCaz & VCA & VC0 & "-. "
    Private VChomezip As String = VCaz & VCA & VC0 & "- "

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
