' Gives each user a registration code and checks a key typed against it. On load it reads an
' encoded code from a per-user registry value, creating, encoding and storing one through Module1
' the first time. It then decodes the code and shows it in Text1. On Register, the shown code is
' passed through Module1.KeyMan with "Check" and compared with the key in Text2. An encoded result
' string is written to a second registry value.
Option Strict Off
Option Explicit On
Friend Class Reg_Form
	Inherits System.Windows.Forms.Form
	
	Private Sub Cmd_Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Cancel.Click
		Me.Close()
	End Sub
	Private Sub Cmd_Reg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Reg.Click
		Dim strkey, strcode, strcall As String
		strkey = Text2.Text
        strcode = Text1.Text

        ' Keys under 12 characters are refused before any check, and an empty code exits without
        ' writing anything.
        If Len(strkey) < 12 Then
            MsgBox("Invalid Key", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Welnoria AutoShutDown 2.0")

        ElseIf strcode = "" Then
            Exit Sub
        Else
            Call Module1.KeyMan(strcode, "Check")
            ' Both outcomes write to the same registry value, so a failed attempt replaces an
            ' earlier valid result.
            If strcode = strkey Then
                strcall = "Valid20"
                Call Module1.codeit(strcall, "Code")
                Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{48a878478e846b86b85}", strcall, Microsoft.Win32.RegistryValueKind.String)
                MsgBox("Thank you very much for registering the product", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Welnoria AutoShutDown 2.0")
                ' Disables both register menu entries on Form1 so the user cannot open
                ' registration again this session.
                Form1.Mnu_Register.Enabled = False
                Form1.SASMnu_Register.Enabled = False
                Me.Close()
            Else
                strcall = "Invalid"
                Call Module1.codeit(strcall, "Code")
                Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{48a878478e846b86b85}", strcall, Microsoft.Win32.RegistryValueKind.String)
                Me.Close()
            End If
        End If
    End Sub
	Private Sub Reg_Form_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim gencode As String
		
		' The empty default makes a missing value trigger generation, so the code is created once
		' per user and reused on later loads.
		gencode = CStr(Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{59a878478e846b86b22}", ""))
		If gencode = "" Then
			Call Module1.KeyMan(gencode, "Generate")
			Call Module1.codeit(gencode, "Code")
			Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{59a878478e846b86b22}", gencode, Microsoft.Win32.RegistryValueKind.String)
		End If
        ' The stored value stays encoded, and decoding yields the text Cmd_Reg_Click later checks.
        Call Module1.codeit(gencode, "Decode")
        Text1.Text = gencode
        End Sub
End Class
