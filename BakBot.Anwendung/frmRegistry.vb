''' <summary>
''' Shows a modal tree of the registry so the user can pick a key path or, when bMitWerten is set, a
''' value path. The shared functions create the form, set the mode, show it, then read m_sKey once
''' it closes. Initialisieren adds the five root hives, each with a placeholder child so it can be
''' expanded. BeforeExpand swaps a placeholder for real subkeys, plus value names in value mode, so
''' each key is read only when first opened. Auswaehlen stores the chosen node's FullPath and closes
''' the form, while Cancel stores an empty string.
''' </summary>
Public Class frmRegistry
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Holds the result. It stays Nothing if the window is closed without Ok or Cancel.
	''' </summary>
	Private m_sKey As String
	''' <summary>
	''' Load reads this flag to pick the title, and expansion reads it to decide whether values are
	''' listed.
	''' </summary>
	Private m_bMitWerten As Boolean = False
	Private Const DUMMY_NODE As String = "D"

	Public Shared Function RegistryKeyHolen(oParent As System.Windows.Forms.Form, Optional ByVal bMitWerten As Boolean = False) As String
		Using oForm As New frmRegistry()
			' Must be set before ShowDialog, because Load runs inside that call.
			oForm.m_bMitWerten = bMitWerten
			oForm.ShowDialog(oParent)
			Return oForm.m_sKey
		End Using
	End Function

	Public Shared Function RegistryKeyAlsPaketHolen() As Allgemein.RegistryPaket
		Using oForm As New frmRegistry()
			oForm.ShowDialog()
			' VB string equality treats Nothing as equal to "", so both Cancel and closing the
			' window return Nothing here.
			If oForm.m_sKey = "" Then
				Return Nothing
			Else
				Return New Allgemein.RegistryPaket(oForm.m_sKey)
			End If
		End Using
	End Function

	Private Sub Auswaehlen()
		If trvRegistry.SelectedNode IsNot Nothing Then
			If m_bMitWerten = True Then
				If trvRegistry.SelectedNode.Tag IsNot Nothing Then
					' Only value nodes carry the tag "1". In value mode, pressing Ok on a key node
					' therefore does nothing and the dialog stays open.
					If CStr(trvRegistry.SelectedNode.Tag) = "1" Then
						' FullPath joins node texts from the root, for example
						' HKEY_CURRENT_USER\Software\X, so it always begins with the hive name
						' added in Initialisieren.
						m_sKey = trvRegistry.SelectedNode.FullPath()
						Me.Close()
					End If
				End If
			Else
				m_sKey = trvRegistry.SelectedNode.FullPath()
				Me.Close()
			End If
		End If
	End Sub

	Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
		Auswaehlen()
	End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		m_sKey = ""
		Me.Close()
	End Sub

	Private Sub SchluesselEinfuegenRek(ByVal oKey As Microsoft.Win32.RegistryKey, ByVal oNode As System.Windows.Forms.TreeNode)
	End Sub

	Private Sub UnterSchluesselEinfuegen(ByVal oNode As System.Windows.Forms.TreeNode)
		' Only a single child carrying the placeholder text marks a key whose subkeys
		' have not been read yet.
		If oNode.Nodes.Count = 1 AndAlso oNode.Nodes(0).Text = DUMMY_NODE AndAlso oNode.Nodes(0).Nodes.Count = 0 AndAlso oNode.Nodes(0).Tag Is Nothing Then
			' Once cleared, the node no longer passes the placeholder test above, so its key is
			' never read again, even if opening it failed.
			oNode.Nodes.Clear()
			Dim oKey As Microsoft.Win32.RegistryKey = Allgemein.RegistryPaket.GetRegistryKeyFromPath(oNode.FullPath())
			If (oKey IsNot Nothing) Then
				Dim sKey As String
				For Each sKey In oKey.GetSubKeyNames()
					Try
						Dim oKeyNeu As Microsoft.Win32.RegistryKey
						Dim oNodeNeu As System.Windows.Forms.TreeNode

						oNodeNeu = New System.Windows.Forms.TreeNode(sKey)
						oNode.Nodes.Add(oNodeNeu)
						' If opening or inspecting a subkey throws, for example on denied access,
						' the catch skips it. The node already added stays in the tree with no
						' placeholder and shows as a leaf.
						oKeyNeu = oKey.OpenSubKey(sKey)
						If m_bMitWerten = True Then
							' In value mode, a key holding only values still gets a placeholder so
							' that its values can be revealed.
							If oKeyNeu.SubKeyCount > 0 Or oKeyNeu.ValueCount > 0 Then
								oNodeNeu.Nodes.Add(DUMMY_NODE)
							End If
						Else
							If oKeyNeu.SubKeyCount > 0 Then
								oNodeNeu.Nodes.Add(DUMMY_NODE)
							End If
						End If
						oKeyNeu.Close()

					Catch ex As Exception
						'Nicht anzeigenswerter Schlüssel - kann passieren
					End Try
				Next

				If m_bMitWerten = True Then
					Dim sValueName As String
					For Each sValueName In oKey.GetValueNames()
						' Skips the unnamed default value, whose name is empty, as well as names
						' made only of blanks.
						If sValueName.Trim() <> "" Then
							Dim oValueNode As System.Windows.Forms.TreeNode
							oValueNode = New System.Windows.Forms.TreeNode(sValueName)
							oValueNode.Tag = "1"
							oNode.Nodes.Add(oValueNode)
							' Image 2 marks values. Keys use 0 when collapsed and 1 when expanded.
							oValueNode.ImageIndex = 2
							oValueNode.SelectedImageIndex = 2
						End If
					Next
				End If

				' The parent key is closed only after both loops, because the value enumeration
				' still uses it.
				oKey.Close()
			End If
		End If
	End Sub

	''' <summary>
	''' Builds the whole subtree at once by recursion. The inner catch skips subkeys that cannot be
	''' opened, and the outer one stops a key whose names cannot be listed.
	''' </summary>
	Private Sub SchluesselEinfuegen(ByVal oKey As Microsoft.Win32.RegistryKey, ByVal oNode As System.Windows.Forms.TreeNode)
		Try
			For Each sKey As String In oKey.GetSubKeyNames()
				Dim oNodeNeu As System.Windows.Forms.TreeNode
				oNodeNeu = oNode.Nodes.Add(sKey)

				Try
					Dim oKeyNeu As Microsoft.Win32.RegistryKey
					oKeyNeu = oKey.OpenSubKey(sKey, False)
					SchluesselEinfuegen(oKeyNeu, oNodeNeu)
					oKeyNeu.Close()
				Catch ex As Exception

				End Try
			Next
		Catch ex As Exception

		End Try
	End Sub

	Private Sub Initialisieren()
		trvRegistry.SuspendLayout()
		trvRegistry.Nodes.Clear()
		Dim oKey As Microsoft.Win32.RegistryKey
		Dim oNode As System.Windows.Forms.TreeNode

		oKey = Microsoft.Win32.Registry.ClassesRoot
		oNode = trvRegistry.Nodes.Add(oKey.Name)
		oNode.Nodes.Add(DUMMY_NODE)
		oKey = Microsoft.Win32.Registry.CurrentUser
		oNode = trvRegistry.Nodes.Add(oKey.Name)
		oNode.Nodes.Add(DUMMY_NODE)
		oKey = Microsoft.Win32.Registry.LocalMachine
		oNode = trvRegistry.Nodes.Add(oKey.Name)
		oNode.Nodes.Add(DUMMY_NODE)
		oKey = Microsoft.Win32.Registry.Users
		oNode = trvRegistry.Nodes.Add(oKey.Name)
		oNode.Nodes.Add(DUMMY_NODE)
		oKey = Microsoft.Win32.Registry.CurrentConfig
		oNode = trvRegistry.Nodes.Add(oKey.Name)
		oNode.Nodes.Add(DUMMY_NODE)

		' Preselecting the first hive lets Ok work without a click in key mode.
		trvRegistry.SelectedNode = trvRegistry.Nodes(0)
		trvRegistry.ResumeLayout()
		trvRegistry.Select()
	End Sub

	Private Sub frmRegistry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Initialisieren()
		If m_bMitWerten = True Then
			Me.Text = Allgemein.modAllgemein.ResString("RegValueTitle")
		Else
			Me.Text = Allgemein.modAllgemein.ResString("RegKeyTitle")
		End If
	End Sub

	Private Sub trvRegistry_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvRegistry.AfterSelect

	End Sub

	Private Sub trvRegistry_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvRegistry.BeforeCollapse
		e.Node.ImageIndex = 0
		e.Node.SelectedImageIndex = 0
	End Sub

	''' <summary>
	''' lblDauer ends up showing the milliseconds the expansion took, for example 15.6.
	''' </summary>
	Private Sub trvRegistry_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvRegistry.BeforeExpand
		lblDauer.Text = ""
		Dim dt1 As DateTime = DateTime.Now
		Dim oOldCursor As System.Windows.Forms.Cursor = Me.Cursor
		Me.Cursor = Cursors.WaitCursor
		trvRegistry.SuspendLayout()
		e.Node.ImageIndex = 1
		e.Node.SelectedImageIndex = 1
		Dim oNodeEingebettet As System.Windows.Forms.TreeNode = e.Node
		UnterSchluesselEinfuegen(oNodeEingebettet)
		trvRegistry.ResumeLayout()
		Me.Cursor = oOldCursor
		Dim dt2 As DateTime = DateTime.Now
		lblDauer.Text = dt2.Subtract(dt1).TotalMilliseconds.ToString()
	End Sub

	Private Sub trvRegistry_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvRegistry.BeforeSelect

	End Sub

	Private Sub BrowseRegistry(ByVal oKey As Microsoft.Win32.RegistryKey)
		Try
			For Each strKey As String In oKey.GetSubKeyNames()
				Try
					Dim oKey2 As Microsoft.Win32.RegistryKey
					oKey2 = oKey.OpenSubKey(strKey, False)
					BrowseRegistry(oKey2)
					oKey2.Close()
				Catch ex As Exception

				End Try
			Next
		Catch ex As Exception

		End Try
	End Sub

	Private Sub btnExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExport.Click
		Dim oRegPaket As New Allgemein.RegistryPaket()
		oRegPaket.sName = "Test"
		oRegPaket.SchluesselHinzufuegen("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft")
		oRegPaket.SchluesselHinzufuegen("HKEY_LOCAL_MACHINE\SOFTWARE\Policies")
		MsgBox("Done")
	End Sub

	Private Sub trvRegistry_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles trvRegistry.DoubleClick
		If trvRegistry.SelectedNode Is Nothing Then Exit Sub
		' Any node with children, including one that only has a placeholder, is ignored, so
		' double-clicking a key expands it instead of choosing it.
		If trvRegistry.SelectedNode.Nodes.Count > 0 Then Exit Sub

		Auswaehlen()
	End Sub
End Class
