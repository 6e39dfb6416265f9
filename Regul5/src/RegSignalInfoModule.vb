Imports Regul5.RegModul
''' <summary>
''' Shares its state through HuvudFormulär.RegSignalInfoPanel and MyRegSignalInfoForm, so whether
''' the panel reference is Nothing tells every method below whether the info window is open.
''' </summary>
Module RegSignalInfoModule

  ''' <summary>
  ''' Works as a toggle: a call with no panel builds and shows the window, and a call with a panel
  ''' closes it, so Tag is used only when opening.
  ''' </summary>
  Sub ShowRegSignaInfoForm(ByVal Tag As Integer)

    If HuvudFormulär.RegSignalInfoPanel Is Nothing Then
      ' Det är bara om Panelen är nothing tom man ska skapa en helt ny panel och skapa en ny form och visa denna i panelen
      ' Annars är det bara att synliggöra den form som ligger i panelen.
      MyRegSignalInfoForm = New RegSignalInfoFormulär(Tag)
      ' Setting TopLevel to False is needed before the form can be added to the panel's Controls,
      ' because a top-level form cannot be a child control.
      MyRegSignalInfoForm.TopLevel = False

      HuvudFormulär.RegSignalInfoPanel = New System.Windows.Forms.Panel
      HuvudFormulär.RegSignalInfoPanel.BorderStyle = BorderStyle.FixedSingle
      ' The handlers belong to this panel instance, so they go away when the panel is disposed,
      ' and each new panel gets a fresh set.
      AddHandler HuvudFormulär.RegSignalInfoPanel.MouseDown, AddressOf HandleRegSignalInfoPanelMouseDown
      AddHandler HuvudFormulär.RegSignalInfoPanel.MouseMove, AddressOf HandleRegSignalInfoPanelMouseMove
      AddHandler HuvudFormulär.RegSignalInfoPanel.MouseUp, AddressOf HandleRegSignalInfoPanelMouseUp
      AddHandler HuvudFormulär.RegSignalInfoPanel.Click, AddressOf HandleRegSignalInfoPanelClick

      HuvudFormulär.Controls.Add(HuvudFormulär.RegSignalInfoPanel)

      ' For example, a 1600x900 work area gives a 720x405 panel.
      HuvudFormulär.RegSignalInfoPanel.Width = CInt(BasicInfo.WorkArea.Width * 0.45)
      HuvudFormulär.RegSignalInfoPanel.Height = CInt(BasicInfo.WorkArea.Height * 0.45)
      HuvudFormulär.RegSignalInfoPanel.Controls.Add(MyRegSignalInfoForm)
      MyRegSignalInfoForm.Show()
      HuvudFormulär.RegSignalInfoPanel.BringToFront()
      ' With those numbers, Left = 400 - 360 = 40 and Top = 300 - 202.5, which CInt rounds to even
      ' as 98.
      HuvudFormulär.RegSignalInfoPanel.Left = CInt((BasicInfo.WorkArea.Width / 4) - (HuvudFormulär.RegSignalInfoPanel.Width / 2))
      HuvudFormulär.RegSignalInfoPanel.Top = CInt((BasicInfo.WorkArea.Height / 3) - (HuvudFormulär.RegSignalInfoPanel.Height / 2))

      ' The form is fitted only after the panel has its final size.
      SetRegSignalInfoFormSize()

    Else
      ' Panelen finns redan det vill säga vi ska helt enkelt bara stänga ner formen och panelen.
      If Not MyRegSignalInfoForm Is Nothing Then
        ' Both references are cleared so the next call takes the open branch again.
        MyRegSignalInfoForm.Dispose()
        MyRegSignalInfoForm = Nothing
        HuvudFormulär.RegSignalInfoPanel.Dispose()
        HuvudFormulär.RegSignalInfoPanel = Nothing
      End If
    End If

  End Sub


  ''' <summary>
  ''' Stores the cursor's screen position minus the panel's Left/Top, so that MouseMove can keep the
  ''' grabbed point under the cursor. For example, mouse X 500 with Left 40 gives off.X 460, and a
  ''' later mouse X of 520 sets Left to 60.
  ''' </summary>
  Private Sub HandleRegSignalInfoPanelMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
    HuvudFormulär.off.X = Control.MousePosition.X - HuvudFormulär.RegSignalInfoPanel.Left
    HuvudFormulär.off.Y = Control.MousePosition.Y - HuvudFormulär.RegSignalInfoPanel.Top
  End Sub


  ''' <summary>
  ''' Sets the cursor from the mouse's distance to the bottom-right corner, and while the left
  ''' button is held it resizes from that edge or moves the panel.
  ''' </summary>
  Private Sub HandleRegSignalInfoPanelMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
    ' Insertad 2006-09-18
    Dim cornerPoint As Point
    Dim SizeX As Boolean
    Dim SizeY As Boolean
    Dim SizeXY As Boolean

    cornerPoint.X = HuvudFormulär.RegSignalInfoPanel.Right
    cornerPoint.Y = HuvudFormulär.RegSignalInfoPanel.Bottom

    ' Determine the distance from the cursor to the corner
    Dim deltaX As Integer = Math.Abs(cornerPoint.X - HuvudFormulär.PointToClient(Control.MousePosition).X)
    ' For example, Bottom 500 and the mouse at Y 510 in the form's client area give |500 - 510| =
    ' 10, which is inside the 25-pixel bottom zone.
    Dim deltaY As Integer = Math.Abs(cornerPoint.Y - HuvudFormulär.PointToClient(Control.MousePosition).Y)
    ' The corner is tested first, so it wins when both distances are below 25.
    If deltaX < 25 And deltaY < 25 Then
      ' Cursor is in the corner.
      sender.Cursor = Cursors.Cross
      SizeXY = True
      SizeY = False
      SizeX = False
    ElseIf deltaY < 25 Then
      ' Cursor is at the bottom.
      sender.Cursor = Cursors.HSplit
      SizeXY = False
      SizeY = True
      SizeX = False
    ElseIf deltaX < 25 Then
      ' Cursor is on the right.
      sender.Cursor = Cursors.VSplit
      SizeXY = False
      SizeY = False
      SizeX = True
    Else
      ' Cursor is in the middle.
      SizeXY = False
      SizeY = False
      SizeX = False
      sender.Cursor = Cursors.Arrow
    End If

    If (e.Button = Windows.Forms.MouseButtons.Left) Then


      If SizeXY Then
        ' e.X and e.Y are relative to the panel, so the new size equals the cursor's position
        ' inside it; for example, a cursor at panel X 700 gives Width 700.
        HuvudFormulär.RegSignalInfoPanel.Width = e.X
        HuvudFormulär.RegSignalInfoPanel.Height = e.Y
      ElseIf SizeY Then
        HuvudFormulär.RegSignalInfoPanel.Height = e.Y
      ElseIf SizeX Then
        HuvudFormulär.RegSignalInfoPanel.Width = e.X
      Else
        ' Det är alltså alltid så att vi är i lägaet för flytta.
        HuvudFormulär.RegSignalInfoPanel.Left = Control.MousePosition.X - HuvudFormulär.off.X
        HuvudFormulär.RegSignalInfoPanel.Top = Control.MousePosition.Y - HuvudFormulär.off.Y
      End If

      ' Refits the form after every resize or move step during a drag.
      SetRegSignalInfoFormSize()
    End If
  End Sub

  ' FormWidth Of RegSignalInfoPanel Changed
  Private Sub HandleRegSignalInfoPanelMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
    SetRegSignalInfoFormSize()
  End Sub

  Private Sub HandleRegSignalInfoPanelClick(ByVal sender As Object, ByVal e As EventArgs)
    HuvudFormulär.RegSignalInfoPanel.BringToFront()
  End Sub

  ''' <summary>
  ''' Keeps the form 15 pixels inside the panel on every side. For example, a panel Height of 405
  ''' gives a form 375 high, while the width is taken from the client width, which excludes the
  ''' FixedSingle border.
  ''' </summary>
  Sub SetRegSignalInfoFormSize()
    Dim RegSignalInfoFormulärBorder As Integer = 15
    ' Does nothing once the window has been closed and the form is Nothing.
    If Not MyRegSignalInfoForm Is Nothing Then
      MyRegSignalInfoForm.Left = RegSignalInfoFormulärBorder
      MyRegSignalInfoForm.Top = RegSignalInfoFormulärBorder
      MyRegSignalInfoForm.Width = HuvudFormulär.RegSignalInfoPanel.ClientRectangle.Width - 2 * RegSignalInfoFormulärBorder
      MyRegSignalInfoForm.Height = HuvudFormulär.RegSignalInfoPanel.Height - 2 * RegSignalInfoFormulärBorder
      MyRegSignalInfoForm.Refresh()
    End If
  End Sub

End Module
