' Lets the user view and store a license key kept as the LicenseKey value under a LicenseManager
' subkey of HKLM. On load the form opens that subkey read-only and copies any stored value into
' the text box. Save writes the box's text to the registry, and Clear writes "*" to both the
' registry and the box. Every handler goes through OpenRegistryKey, which picks the Wow6432Node
' path on 64-bit systems and creates the subkey only when it is opened for writing.
Imports Microsoft.Win32

Public NotInheritable Class LicenseForm
    Inherits System.Windows.Forms.Form

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub LicenseForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Icon = Resources.Icon

        ' Opened read-only, so a missing subkey yields Nothing instead of being created, and the
        ' box then keeps its designer text.
        Dim key As RegistryKey = OpenRegistryKey(False)
        Dim value As Object = Nothing
        If key IsNot Nothing Then value = key.GetValue("LicenseKey")
        If key IsNot Nothing Then key.Close()
        ' A stored value that is not a string is still shown, through its ToString text.
        If value IsNot Nothing Then
            Me.KeyTextBox.Text = value.ToString()
        End If
    End Sub

    ''' <summary>
    ''' On 64-bit Windows the key is read under Wow6432Node, the 32-bit view of HKLM; OpenSubKey
    ''' returns Nothing when the subkey is absent, which is then created when the key is opened for writing.
    ''' </summary>
    Private Shared Function OpenRegistryKey(ByVal writable As Boolean) As RegistryKey
        Dim key As RegistryKey = Nothing
        If System.Environment.Is64BitOperatingSystem Then
            key = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\LicenseManager", writable)
            If key Is Nothing AndAlso writable Then key = Registry.LocalMachine.CreateSubKey("SOFTWARE\Wow6432Node\LicenseManager")
        Else
            key = Registry.LocalMachine.OpenSubKey("SOFTWARE\LicenseManager", writable)
            If key Is Nothing AndAlso writable Then key = Registry.LocalMachine.CreateSubKey("SOFTWARE\LicenseManager")
        End If
        Return key
    End Function

    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click
        ' Only an exactly empty box is rejected; text made only of spaces passes and is saved
        ' unchanged.
        If (String.Empty.Equals(Me.KeyTextBox.Text)) Then
            System.Windows.Forms.MessageBox.Show("キーを入力してください", "未入力", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        OpenRegistryKey(True).SetValue("LicenseKey", Me.KeyTextBox.Text)

        System.Windows.Forms.MessageBox.Show("レジストリを設定しました", "レジストリを設定しました", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    Private Sub ClearButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearButton.Click
        ' Stores "*" instead of deleting the value, so the next load shows "*" in the box.
        OpenRegistryKey(True).SetValue("LicenseKey", "*")
        Me.KeyTextBox.Text = "*"

        System.Windows.Forms.MessageBox.Show("レジストリを設定しました", "レジストリを設定しました", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
End Class
