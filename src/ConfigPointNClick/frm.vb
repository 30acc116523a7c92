''' <summary>
''' Keeps the window at least 50 by 50 on resize. On closing, unless KillRAMB is set, it finds which
''' of the 24 RAMB slots holds this window, unchecks that slot's chkfunc box, and puts a hidden new
''' frm in the slot with the same background and position.
''' </summary>
Class frm
	Private Sub frm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		With CType(eventSender, System.Windows.Forms.Control)
			Me.Size = New System.Drawing.Size(.Width, .Height)
			If (Me.Width < 50) Then
				Me.Width = 50
			End If
			If (Me.Height < 50) Then
				Me.Height = 50
			End If
			
		End With
	End Sub
	

    Private Sub frm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		Dim i As Short

        eventArgs.Cancel = False

        ' The close always goes ahead. With KillRAMB set, the RAMB slots are left untouched.
        If KillRAMB Then Exit Sub

		For i = 0 To 23
            ' The window handle identifies the slot. If no slot matches, RAMB is left unchanged.
            If RAMB(i).Handle.ToInt32 = Me.Handle.ToInt32 Then
                frmSelectRAMB.chkfunc(i).Checked = False
                Dim newRAMB As New frm
                newRAMB.BackgroundImageLayout = Windows.Forms.ImageLayout.None
                newRAMB.BackgroundImage = RAMB(i).BackgroundImage
                newRAMB.Left = RAMB(i).Left
                newRAMB.Top = RAMB(i).Top
                newRAMB.Height = RAMBHeight
                newRAMB.Width = RAMBWidth
                newRAMB.Hide()
                RAMB(i) = newRAMB
                Exit For
            End If
        Next i
    End Sub
End Class
