' A settings form that keeps two options in the current user's registry. The first is an update
' flag under the program's own subkey. The second is a Run entry that launches startup.exe from
' the application folder at logon. On load, both check boxes are set from the stored values, and
' any missing key is created with an off default. The first toolbar button writes the boxes back
' and closes the form, while the second closes it without saving.
Imports Microsoft.Win32

Public Class Frmset

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Dim regkey As RegistryKey
        ' The key is opened writable, and the flag is stored as the string "1" or "0", the same
        ' text the load handler compares against.
        regkey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\doudourss", True)
        If CheckBox1.Checked = True Then
            If regkey IsNot Nothing Then
                regkey.SetValue("update", "1")
            End If
        Else
            regkey.SetValue("update", "0")
        End If
        regkey.Close()

        regkey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        If CheckBox2.Checked = True Then
            If regkey IsNot Nothing Then
                regkey.SetValue("doudourssrun", Application.StartupPath & "\startup.exe")
            End If
        Else
            ' Unchecking writes an empty string rather than deleting the value, and the load
            ' handler reads an empty value as off.
            regkey.SetValue("doudourssrun", "")
        End If
        regkey.Close()
        MessageBox.Show("设置完成！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Me.Close()
    End Sub

    Private Sub Frmset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim regkey As RegistryKey
        Dim runvalue As String = ""
        regkey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\doudourss", True)
        If regkey IsNot Nothing Then
            ' A missing update value leaves runvalue as Nothing, which is not "1", so the box
            ' stays unchecked.
            runvalue = regkey.GetValue("update")
            If runvalue = "1" Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
            '子键已存在
        Else
            regkey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\doudourss")
            regkey.SetValue("update", "0")
            '子键已创建
        End If
        regkey.Close()

        regkey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        If regkey IsNot Nothing Then
            If regkey.GetValue("doudourssrun") <> "" Then
                CheckBox2.Checked = True
            Else
                CheckBox2.Checked = False
            End If
        Else
            ' The key is made with the entry empty, which matches the unchecked box.
            regkey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
            regkey.SetValue("doudourssrun", "")
            '子键已创建
        End If
        regkey.Close()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
End Class
