' Moves the selected rows of whichever of ListView1, ListView19, ListView20 or ListView21 is
' visible to a folder the user picks, after checking that folder against every row with the same
' name. Each list goes through the same steps: clear ListView18, require a selection, ask for a
' folder, then, for each selected row, scan the rows with the same name. A clash refuses the move,
' and rows that would end up beneath the new folder are collected into ListView18 once the user
' agrees. The selected row's column 2 then takes the new folder. Every row that matches a
' ListView18 entry by name and column 2 is removed from the list. ListView18 serves as shared
' scratch storage, and all shown and compared wording comes from lng.
Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Each visible list is handled in turn, each with its own dialog. An Exit Sub on any refusal
	''' or cancel stops the whole handler, but rows moved for earlier selected items keep their new
	''' folder, and rows already removed stay removed.
	''' </summary>
	Private Sub Button126_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button126.Click
		Dim i As Integer
		Dim x2 As String
		Dim z1 As String
		Dim id As Integer
		Dim z2 As String
		Dim x1 As String
		Dim xxx As String
		Dim z3 As String
		If Me.ListView1.Visible = True Then
			' ListView18 is emptied only here, once per list, so rows collected for one selected
			' item are still present while later selected items are processed.
			Me.ListView18.Items.Clear()
			If ListView1.SelectedIndices.Count = 0 Then
				MsgBox(lng(526))
				Exit Sub
			End If
			' The dialog opens at the desktop, and any result other than OK leaves the list
			' untouched.
			Me.FolderBrowserDialog3.SelectedPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
			If Me.FolderBrowserDialog3.ShowDialog() <> DialogResult.OK Then Exit Sub
			x2 = Me.FolderBrowserDialog3.SelectedPath
			' A three-character path ending in a backslash, such as "D:\", is cut to "D:".
			' Appending "\" in the checks below then gives "D:\", just as "D:\Music" gives
			' "D:\Music\".
			If Len(x2) = 3 And Mid(x2, 3, 1) = "\" Then
				x2 = Mid(x2, 1, 2)
			End If
			Dim xx As Integer
			' The selected rows are taken before the first move. A pass may remove rows, so each
			' row's index is read when its turn comes, and a row that an earlier pass removed is skipped.
			For Each sel As ListViewItem In New ArrayList(ListView1.SelectedItems)
				xx = sel.Index
				If xx < 0 Then Continue For
				Dim yyy As String
				Dim yy As String
				' z2 is column 3 of the selected row itself. It decides the parent case below,
				' while each scanned row's own column 3 decides the child case.
				z2 = ListView1.Items.Item(xx).SubItems(3).Text
				z1 = ListView1.Items.Item(xx).Text
				' The scan includes the selected row itself, so the equality check also refuses a
				' move to the folder the row already has.
				For id = 0 To ListView1.Items.Count - 1
					If ListView1.Items.Item(id).Text = z1 Then
						yy = ListView1.Items.Item(id).SubItems(2).Text
						yyy = ListView1.Items.Item(id).SubItems(3).Text
						'ＨＤに存在するかチェック
						
						If x2 & "\" = Mid(yy & "\", 1, Len(x2) + 1) And Len(x2) = Len(yy) Then
							' Reached when the target equals this row's folder. Comparing the
							' first Len(x2)+1 characters of the two backslash-terminated strings,
							' with equal lengths, amounts to an exact match.
							MsgBox(lng(549) & " " & """" & z1 & """" & " " & lng(537) & vbCr & lng(538))
							Exit Sub
						End If
						
						'ＨＤの子フォルダか（ＨＤより深いフォルダか）
						If Mid(x2 & "\", 1, Len(yy) + 1) = yy & "\" And Len(x2) > Len(yy) And yyy = lng(177) Then 'ＮＡＳの子のとき　立ち入り禁止
							MsgBox(lng(549) & " " & """" & z1 & """" & " " & lng(539) & vbCr & lng(540) & vbCr & lng(541))
							Exit Sub
						End If
						' A row whose folder is lng(519) blocks the move unless it is the selected
						' row itself.
						If yy = lng(519) Then 'My PC のとき
							If id = xx Then
							Else
								MsgBox(lng(549) & " " & """" & z1 & """" & " " & lng(539) & vbCr & lng(540) & vbCr & lng(541))
								Exit Sub
							End If
						End If
						
						' Parent case: the target is an ancestor of this row's folder and the
						' selected row's column 3 equals lng(177). For x2 "D:" and yy "D:\Music",
						' "D:\" matches the first 3 characters of "D:\Music\", and 2 < 8.
						If x2 & "\" = Mid(yy & "\", 1, Len(x2) + 1) And Len(x2) < Len(yy) And z2 = lng(177) Then 'ＮＡＳの親が存在しているとき　ただし名前が他のプレイリストと同じ場合は不可
							
							' OK copies this row, its name plus columns 1 to 3, into ListView18
							' for removal after the scan. Cancel ends the handler before the
							' selected row is changed.
							If MsgBox(lng(549) & " " & """" & z1 & """" & " " & lng(542) & vbCr & lng(543) & vbCr & lng(544) & vbCr & lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
								Dim zz(2) As String
								zz(0) = ListView1.Items.Item(id).SubItems(1).Text
								zz(1) = ListView1.Items.Item(id).SubItems(2).Text
								zz(2) = ListView1.Items.Item(id).SubItems(3).Text
								
								ListView18.Items.Add(ListView1.Items.Item(id).Text).SubItems.AddRange(zz)
							Else
								MsgBox(lng(546))
								Exit Sub
							End If
							
						End If
					End If
				Next id
				
				' The selected row takes the new folder only after every row with the same name
				' has passed the checks.
				ListView1.Items.Item(xx).SubItems(2).Text = x2
				Dim aa As Integer
				For aa = 0 To ListView18.Items.Count - 1
					For i = ListView1.Items.Count - 1 To 0 Step -1
						' Walks backward so RemoveAt does not shift rows still to be visited. A
						' row is removed only when both its name and column 2 equal those of a
						' ListView18 entry. Each folder collected for this move is longer than the
						' target now held by the moved row.
						If ListView1.Items.Item(i).Text = ListView18.Items.Item(aa).Text And ListView1.Items.Item(i).SubItems(2).Text = ListView18.Items.Item(aa).SubItems(2).Text Then
							ListView1.Items.RemoveAt(i)
						End If
					Next
				Next aa
			Next sel
		End If
		' Repeats the ListView1 steps with the roles renamed: z1 is the target, x1 the name, and
		' x2 and xxx the scanned row's columns 2 and 3.
		If ListView19.Visible = True Then
			Me.ListView18.Items.Clear()
			If ListView19.SelectedIndices.Count = 0 Then
				MsgBox(lng(526))
				Exit Sub
			End If
			Me.FolderBrowserDialog3.SelectedPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
			If Me.FolderBrowserDialog3.ShowDialog() <> DialogResult.OK Then Exit Sub
			z1 = Me.FolderBrowserDialog3.SelectedPath
			If Len(z1) = 3 And Mid(z1, 3, 1) = "\" Then
				z1 = Mid(z1, 1, 2)
			End If
			Dim xx As Integer
			For Each sel As ListViewItem In New ArrayList(ListView19.SelectedItems)
				xx = sel.Index
				If xx < 0 Then Continue For
				z2 = ListView19.Items.Item(xx).SubItems(3).Text
				x1 = ListView19.Items.Item(xx).Text
				For id = 0 To ListView19.Items.Count - 1
					If ListView19.Items.Item(id).Text = x1 Then
						x2 = ListView19.Items.Item(id).SubItems(2).Text
						xxx = ListView19.Items.Item(id).SubItems(3).Text
						
						' Exact match with the scanned row's folder, as in the first list.
						If z1 & "\" = Mid(x2 & "\", 1, Len(z1) + 1) And Len(z1) = Len(x2) Then
							MsgBox(lng(549) & " " & """" & x1 & """" & " " & lng(537) & vbCr & lng(538))
							Exit Sub
						End If
						
						If Mid(z1 & "\", 1, Len(x2) + 1) = x2 & "\" And Len(z1) > Len(x2) And xxx = lng(177) Then 'ＮＡＳの子のとき　立ち入り禁止
							MsgBox(lng(549) & " " & """" & x1 & """" & " " & lng(539) & vbCr & lng(540) & vbCr & lng(541))
							Exit Sub
						End If
						
						If x2 = lng(519) Then 'My PC のとき
							If id = xx Then
							Else
								MsgBox(lng(549) & " " & """" & x1 & """" & " " & lng(539) & vbCr & lng(540) & vbCr & lng(541))
								Exit Sub
							End If
						End If
						
						' Parent case, decided by the selected row's column 3 in z2.
						If z1 & "\" = Mid(x2 & "\", 1, Len(z1) + 1) And Len(z1) < Len(x2) And z2 = lng(177) Then 'ＮＡＳの親が存在しているとき　ただし名前が他のプレイリストと同じ場合は不可
							If MsgBox(lng(549) & " " & """" & x1 & """" & " " & lng(542) & vbCr & lng(543) & vbCr & lng(544) & vbCr & lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
								Dim z33(2) As String
								z33(0) = ListView19.Items.Item(id).SubItems(1).Text
								z33(1) = ListView19.Items.Item(id).SubItems(2).Text
								z33(2) = ListView19.Items.Item(id).SubItems(3).Text
								
								ListView18.Items.Add(ListView19.Items.Item(id).Text).SubItems.AddRange(z33)
							Else
								MsgBox(lng(546))
								Exit Sub
							End If
						End If
					End If
				Next id
				' Applied only after the whole scan passed without a refusal or a cancel.
				ListView19.Items.Item(xx).SubItems(2).Text = z1
				Dim aa As Integer
				For aa = 0 To ListView18.Items.Count - 1
					' Backward removal of rows matching ListView18 by name and column 2.
					For i = ListView19.Items.Count - 1 To 0 Step -1
						If ListView19.Items.Item(i).Text = ListView18.Items.Item(aa).Text And ListView19.Items.Item(i).SubItems(2).Text = ListView18.Items.Item(aa).SubItems(2).Text Then
							ListView19.Items.RemoveAt(i)
						End If
					Next
				Next aa
			Next sel
		End If
		' Same steps for ListView20: x1 is the target, z3 the name, and z4 and xxx the scanned
		' row's columns 2 and 3.
		If ListView20.Visible = True Then
			Me.ListView18.Items.Clear()
			If ListView20.SelectedIndices.Count = 0 Then
				MsgBox(lng(526))
				Exit Sub
			End If
			Me.FolderBrowserDialog3.SelectedPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
			If Me.FolderBrowserDialog3.ShowDialog() <> DialogResult.OK Then Exit Sub
			x1 = Me.FolderBrowserDialog3.SelectedPath
			If Len(x1) = 3 And Mid(x1, 3, 1) = "\" Then
				x1 = Mid(x1, 1, 2)
			End If
			Dim xx As Integer
			For Each sel As ListViewItem In New ArrayList(ListView20.SelectedItems)
				xx = sel.Index
				If xx < 0 Then Continue For
				Dim z4 As String
				z2 = ListView20.Items.Item(xx).SubItems(3).Text
				z3 = ListView20.Items.Item(xx).Text
				For id = 0 To ListView20.Items.Count - 1
					If ListView20.Items.Item(id).Text = z3 Then
						z4 = ListView20.Items.Item(id).SubItems(2).Text
						xxx = ListView20.Items.Item(id).SubItems(3).Text
						
						If x1 & "\" = Mid(z4 & "\", 1, Len(x1) + 1) And Len(x1) = Len(z4) Then
							MsgBox(lng(549) & " " & """" & z3 & """" & " " & lng(537) & vbCr & lng(538))
							Exit Sub
						End If
						
						' Child case, refused when the scanned row's column 3 equals lng(177).
						If Mid(x1 & "\", 1, Len(z4) + 1) = z4 & "\" And Len(x1) > Len(z4) And xxx = lng(177) Then 'ＮＡＳの子のとき　立ち入り禁止
							MsgBox(lng(549) & " " & """" & z3 & """" & " " & lng(539) & vbCr & lng(540) & vbCr & lng(541))
							Exit Sub
						End If
						
						If z4 = lng(519) Then 'My PC のとき
							If id = xx Then
							Else
								MsgBox(lng(549) & " " & """" & z3 & """" & " " & lng(539) & vbCr & lng(540) & vbCr & lng(541))
								Exit Sub
							End If
						End If
						
						' Parent case. OK queues the scanned row in ListView18, and Cancel ends
						' the handler.
						If x1 & "\" = Mid(z4 & "\", 1, Len(x1) + 1) And Len(x1) < Len(z4) And z2 = lng(177) Then 'ＮＡＳの親が存在しているとき　ただし名前が他のプレイリストと同じ場合は不可
							If MsgBox(lng(549) & " " & """" & z3 & """" & " " & lng(542) & vbCr & lng(543) & vbCr & lng(544) & vbCr & lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
								Dim z45(2) As String
								z45(0) = ListView20.Items.Item(id).SubItems(1).Text
								z45(1) = ListView20.Items.Item(id).SubItems(2).Text
								z45(2) = ListView20.Items.Item(id).SubItems(3).Text
								
								ListView18.Items.Add(ListView20.Items.Item(id).Text).SubItems.AddRange(z45)
							Else
								MsgBox(lng(546))
								Exit Sub
							End If
						End If
					End If
				Next id
				' The new folder is written after the scan, then matching rows are removed
				' backward.
				ListView20.Items.Item(xx).SubItems(2).Text = x1
				Dim aa As Integer
				For aa = 0 To ListView18.Items.Count - 1
					For i = ListView20.Items.Count - 1 To 0 Step -1
						If ListView20.Items.Item(i).Text = ListView18.Items.Item(aa).Text And ListView20.Items.Item(i).SubItems(2).Text = ListView18.Items.Item(aa).SubItems(2).Text Then
							ListView20.Items.RemoveAt(i)
						End If
					Next
				Next aa
			Next sel
		End If
		' Same steps for ListView21: z3 is the target, z5 the name, and z6 and xxx the scanned
		' row's columns 2 and 3.
		If ListView21.Visible = True Then
			Me.ListView18.Items.Clear()
			If ListView21.SelectedIndices.Count = 0 Then
				MsgBox(lng(526))
				Exit Sub
			End If
			Me.FolderBrowserDialog3.SelectedPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
			If Me.FolderBrowserDialog3.ShowDialog() <> DialogResult.OK Then Exit Sub
			z3 = Me.FolderBrowserDialog3.SelectedPath
			If Len(z3) = 3 And Mid(z3, 3, 1) = "\" Then
				z3 = Mid(z3, 1, 2)
			End If
			Dim xx As Integer
			For Each sel As ListViewItem In New ArrayList(ListView21.SelectedItems)
				xx = sel.Index
				If xx < 0 Then Continue For
				Dim z6 As String
				Dim z5 As String
				z2 = ListView21.Items.Item(xx).SubItems(3).Text
				z5 = ListView21.Items.Item(xx).Text
				For id = 0 To ListView21.Items.Count - 1
					If ListView21.Items.Item(id).Text = z5 Then
						z6 = ListView21.Items.Item(id).SubItems(2).Text
						xxx = ListView21.Items.Item(id).SubItems(3).Text
						
						If z3 & "\" = Mid(z6 & "\", 1, Len(z3) + 1) And Len(z3) = Len(z6) Then
							MsgBox(lng(549) & " " & """" & z5 & """" & " " & lng(537) & vbCr & lng(538))
							Exit Sub
						End If
						
						' Child case, refused when the scanned row's column 3 equals lng(177).
						If Mid(z3 & "\", 1, Len(z6) + 1) = z6 & "\" And Len(z3) > Len(z6) And xxx = lng(177) Then 'ＮＡＳの子のとき　立ち入り禁止
							MsgBox(lng(549) & " " & """" & z5 & """" & " " & lng(539) & vbCr & lng(540) & vbCr & lng(541))
							Exit Sub
						End If
						
						' A lng(519) folder on any other row with the same name blocks the move.
						If z6 = lng(519) Then 'My PC のとき
							If id = xx Then
							Else
								MsgBox(lng(549) & " " & """" & z5 & """" & " " & lng(539) & vbCr & lng(540) & vbCr & lng(541))
								Exit Sub
							End If
						End If
						
						' Parent case, asking for confirmation before queuing the row in
						' ListView18.
						If z3 & "\" = Mid(z6 & "\", 1, Len(z3) + 1) And Len(z3) < Len(z6) And z2 = lng(177) Then 'ＮＡＳの親が存在しているとき　ただし名前が他のプレイリストと同じ場合は不可
							If MsgBox(lng(549) & " " & """" & z5 & """" & " " & lng(542) & vbCr & lng(543) & vbCr & lng(544) & vbCr & lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
								Dim z123(2) As String
								z123(0) = ListView21.Items.Item(id).SubItems(1).Text
								z123(1) = ListView21.Items.Item(id).SubItems(2).Text
								z123(2) = ListView21.Items.Item(id).SubItems(3).Text
								
								ListView18.Items.Add(ListView21.Items.Item(id).Text).SubItems.AddRange(z123)
							Else
								MsgBox(lng(546))
								Exit Sub
							End If
						End If
					End If
				Next id
				' Written only once every row with the same name has passed.
				ListView21.Items.Item(xx).SubItems(2).Text = z3
				Dim aa As Integer
				For aa = 0 To ListView18.Items.Count - 1
					' Backward walk so that RemoveAt does not skip the next row.
					For i = ListView21.Items.Count - 1 To 0 Step -1
						If ListView21.Items.Item(i).Text = ListView18.Items.Item(aa).Text And ListView21.Items.Item(i).SubItems(2).Text = ListView18.Items.Item(aa).SubItems(2).Text Then
							ListView21.Items.RemoveAt(i)
						End If
					Next
				Next aa
			Next sel
		End If
	End Sub
End Class
