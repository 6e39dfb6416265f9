Partial Public Class GrafikListaFormulär
    Inherits System.Windows.Forms.Form

    Private Sub DeleteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteButton.Click

        Dim MyMsg As String

        Dim MyAns As MsgBoxResult

        MyMsg = "Vill du ta bort grafikobjektet ?"

        ' With YesNo the answer is Yes or No; any answer other than Yes leaves the screen and the
        ' grid untouched.
        MyAns = MessageBox.Show(Me, MyMsg, My.Application.Info.Title, MessageBoxButtons.YesNo)

        If MyAns = MsgBoxResult.Yes Then

            ' The timer is switched off before the object is removed, and this method never turns
            ' it back on.
            BlinkTimer.Enabled = False

            Grafik.DeleteGraphicObject(BasicInfo.VBild, ObjectTag)

            Dim antal As Integer

            ' Rows are cleared before DisplayItems so the grid is rebuilt from the list as it
            ' stands after the deletion, not appended to the old rows.
            DataGridView1.Rows.Clear()

            DisplayItems()

            ' After the rebuild no object counts as chosen, so both buttons stay disabled until a
            ' new choice is made, and the stored row goes back to the first.
            RowIndex = 0
            EditButton.Enabled = False

            DeleteButton.Enabled = False

            ' The count is read after the deletion, so the loop covers only what remains; with an
            ' empty list (antal 0) it runs from 0 to -1 and does nothing.
            antal = Grafik.Grafiklista(BasicInfo.VBild).Count

            For i = 0 To antal - 1

                ' Slots in the list can be Nothing; those are skipped rather than read.
                If Not IsNothing(Grafik.Grafiklista(BasicInfo.VBild)(i)) Then

                    ' Value, bar and line objects get back their own stored colours, while
                    ' panel-based kinds and colour boxes are set to the screen background from
                    ' BildEgenskaper. A binruta resets both colours: the background to its off
                    ' colour and the text to its on colour.
                    Select Case Grafik.Grafiklista(BasicInfo.VBild)(i).GrafikTyp

                        Case "värdesvisning"

                            Grafik.Grafiklista(BasicInfo.VBild)(i).VärdeLabel.ForeColor = Grafik.Grafiklista(BasicInfo.VBild)(i).TextColor

                        Case "stapel"

                            Grafik.Grafiklista(BasicInfo.VBild)(i).stapelLabel.BackColor = Grafik.Grafiklista(BasicInfo.VBild)(i).stapelcolor

                        Case "spray"

                            Grafik.Grafiklista(BasicInfo.VBild)(i).SprayPanel.BackColor = BildEgenskaper(BasicInfo.VBild).BGColor

                        Case "linje"

                            Grafik.Grafiklista(BasicInfo.VBild)(i).linjeLabel.BackColor = Grafik.Grafiklista(BasicInfo.VBild)(i).linjecolor

                        Case "rotameter"

                            Grafik.Grafiklista(BasicInfo.VBild)(i).RotameterPanel.BackColor = BildEgenskaper(BasicInfo.VBild).BGColor

                        Case "binruta"

                            Grafik.Grafiklista(BasicInfo.VBild)(i).BinRutaLabel.BackColor = Grafik.Grafiklista(BasicInfo.VBild)(i).BinRutaOffColor

                            Grafik.Grafiklista(BasicInfo.VBild)(i).BinRutaLabel.ForeColor = Grafik.Grafiklista(BasicInfo.VBild)(i).BinRutaOnColor

                        Case "manometer"

                            Grafik.Grafiklista(BasicInfo.VBild)(i).ManometerPanel.BackColor = BildEgenskaper(BasicInfo.VBild).BGColor

                        Case "färgruta"

                            Grafik.Grafiklista(BasicInfo.VBild)(i).FärgRutaLabel.BackColor = BildEgenskaper(BasicInfo.VBild).BGColor

                        Case "scrollbar"

                            Grafik.Grafiklista(BasicInfo.VBild)(i).ScrollBarPanel.BackColor = BildEgenskaper(BasicInfo.VBild).BGColor

                        Case "animering"

                            Grafik.Grafiklista(BasicInfo.VBild)(i).AnimatePanel.BackColor = BildEgenskaper(BasicInfo.VBild).BGColor

                        Case "bildvisning"

                            Grafik.Grafiklista(BasicInfo.VBild)(i).BildVisningPanel.BackColor = BildEgenskaper(BasicInfo.VBild).BGColor

                        ' A sound object, like any kind not named in these cases, keeps its
                        ' colours as they are.
                        Case "sound"

                    End Select

                End If

            Next

        End If

    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click

        Me.Close()

    End Sub

    Private Sub EditButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditButton.Click

        ' Uses the stored choice and the current screen. The window gets the object by position
        ' and the tag separately, so ItemIndex and ObjectTag must refer to the same object.
        OpenGrafikObjectForm(ItemIndex, BasicInfo.VBild)

    End Sub

    ''' <summary>
    ''' Under Mono a dialog that has ended (a file list, a property dialog, a message box) leaves
    ''' HuvudFormulär, still the top modal window, without its modal context, and each activation
    ''' of a window shown beside it, as an object's editor, is handed back to it, keyboard included.
    ''' A dialog disposed as it closes stays on top instead and leaves the next window its
    ''' activation (as the type chooser does): a blank one is shown and ended at once, by its
    ''' DialogResult, since Mono ignores a Close while another modal window is the active one.
    ''' </summary>
    Shared Sub LetNextWindowKeepKeyboard()
        Dim Tom As New Form With {.FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False, .Size = New Size(1, 1)}
        AddHandler Tom.Shown, Sub() Tom.BeginInvoke(New MethodInvoker(Sub() Tom.DialogResult = DialogResult.Cancel))
        AddHandler Tom.FormClosed, Sub() Tom.Dispose()
        Tom.ShowDialog()
    End Sub

    Overloads Sub OpenGrafikObjectForm(ByVal ItemIndex As Integer, ByVal MyBild As Integer)

        ' The timer is stopped before the range check, so even a rejected index leaves it off.
        BlinkTimer.Enabled = False

        ' Valid positions run from 0 to AntalObjekt(MyBild) minus one. With 4 objects, 3 opens a
        ' window, while 4 or -1 exits. Or evaluates both sides, which is harmless here since both
        ' are plain comparisons.
        If ItemIndex < 0 Or ItemIndex >= Grafik.AntalObjekt(MyBild) Then Exit Sub

        ' This local hides the class field of the same name, which stays unchanged.
        Dim GrafikTyp As String

        GrafikTyp = Grafik.Grafiklista(MyBild)(ItemIndex).GrafikTyp

        LetNextWindowKeepKeyboard()

        ' Each case builds the matching settings window with the screen number, the object itself
        ' and ObjectTag. It opens with Show, so this list stays usable while it is open. A type
        ' string that matches no case opens nothing.
        Select Case GrafikTyp

            Case "värdesvisning"

                Dim Formulär As GrafikVärdeFormulär

                Formulär = New GrafikVärdeFormulär(MyBild, Grafik.Grafiklista(MyBild)(ItemIndex), ObjectTag)

                Formulär.Show()

            Case "stapel"

                Dim Formulär As GrafikStapelFormulär

                Formulär = New GrafikStapelFormulär(MyBild, Grafik.Grafiklista(MyBild)(ItemIndex), ObjectTag)

                Formulär.Show()

            Case "spray"

                Dim Formulär As GrafikSprayFormulär

                Formulär = New GrafikSprayFormulär(MyBild, Grafik.Grafiklista(MyBild)(ItemIndex), ObjectTag)

                Formulär.Show()

            Case "linje"

                Dim Formulär As GrafikLinjeFormulär

                Formulär = New GrafikLinjeFormulär(MyBild, Grafik.Grafiklista(MyBild)(ItemIndex), ObjectTag)

                Formulär.Show()

            Case "rotameter"

                Dim Formulär As GrafikRotameterFormulär

                Formulär = New GrafikRotameterFormulär(MyBild, Grafik.Grafiklista(MyBild)(ItemIndex), ObjectTag)

                Formulär.Show()

            Case "binruta"

                Dim Formulär As GrafikBinRutaFormular

                Formulär = New GrafikBinRutaFormular(MyBild, Grafik.Grafiklista(MyBild)(ItemIndex), ObjectTag)

                Formulär.Show()

            Case "manometer"

                Dim Formulär As GrafikManometerFormular

                Formulär = New GrafikManometerFormular(MyBild, Grafik.Grafiklista(MyBild)(ItemIndex), ObjectTag)

                Formulär.Show()

            Case "färgruta"

                Dim Formulär As GrafikFärgRutaFormulär

                Formulär = New GrafikFärgRutaFormulär(MyBild, Grafik.Grafiklista(MyBild)(ItemIndex), ObjectTag)

                Formulär.Show()

            Case "scrollbar"

                Dim Formulär As GrafikScrollBarFormulär

                Formulär = New GrafikScrollBarFormulär(MyBild, Grafik.Grafiklista(MyBild)(ItemIndex), ObjectTag)

                Formulär.Show()

            Case "animering"

                Dim Formulär As GrafikAnimeringFormular

                Formulär = New GrafikAnimeringFormular(MyBild, Grafik.Grafiklista(MyBild)(ItemIndex), ObjectTag)

                Formulär.Show()

            Case "bildvisning"

                Dim Formulär As GrafikBildVisningFormulär

                Formulär = New GrafikBildVisningFormulär(MyBild, Grafik.Grafiklista(MyBild)(ItemIndex), ObjectTag)

                Formulär.Show()

            Case "bildvinkel"

                Dim Formulär As GrafikBildVinkelFormulär

                Formulär = New GrafikBildVinkelFormulär(MyBild, Grafik.Grafiklista(MyBild)(ItemIndex), ObjectTag)

                Formulär.Show()

            Case "sound"

                Dim Formulär As SoundSetupFormulär

                Formulär = New SoundSetupFormulär(MyBild, Grafik.Grafiklista(MyBild)(ItemIndex), ObjectTag)

                Formulär.Show()

        End Select

    End Sub

End Class
