''' <summary>
''' Shows a dialog that lists image or sound files, one file per row. The constructor picks the
''' mode, titles and labels, and shrinks the form to fit the grid. Load places the form beside its
''' parent, removes the control the mode does not use, and fills the rows. Row clicks then preview
''' an image or play a sound, and StopButton ends playback. The form's position is saved when it is
''' disposed and read back by the next instance's Load.
''' </summary>
Public Class GrafikListaFilerFormulär
    Dim FileList As String()
    Dim ValidList As String()
    ''' <summary>
    ''' Decides the mode everywhere: image previews and validity colouring, or sound playback and
    ''' the stop button.
    ''' </summary>
    Dim FileType As Boolean 'True = image, False = sound
    Dim MyParentForm As Form
    Dim NumberOfRows As Integer
    Dim SmallWidth As Integer

    Dim MyGrafikSoundObjekt As ClassRegulSound

    ''' <summary>
    ''' MyFileList is kept by reference, not copied, so rows come from whatever that array holds
    ''' when Load runs.
    ''' </summary>
    Public Sub New(ByRef MParentForm As Form, ByVal HeaderText As String, ByRef MyFileList As String(), ByVal MyFileType As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = HeaderText
        FileList = MyFileList
        FileType = MyFileType
        MyParentForm = MParentForm

        If FileType = True Then
            Label1.Text = "Bibliotek för bildfiler"
            Label2.Text = BasicInfo.ProgramDatafolder & BasicInfo.ImageSubDirectory
        Else
            Label1.Text = "Bibliotek för ljudfiler"
            Label2.Text = BasicInfo.ProgramDatafolder & BasicInfo.SoundSubDirectory
        End If

        If FileType = True Then
            DataGridView1.Columns(0).HeaderText = "Bildfiler"
        Else
            DataGridView1.Columns(0).HeaderText = "Ljudfiler"
        End If

        DataGridView1.Columns(0).HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Bold)
        DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        Dim OffSet As Integer
        ' OffSet is the title bar and border height, so the client area ends 20 pixels below
        ' Label2. With the designer layout that is 526 + 20. The width becomes the grid's right
        ' edge 228 + 20 = 248.
        OffSet = Me.Height - Me.ClientRectangle.Height
        Me.Width = DataGridView1.Right + 20
        Me.Height = OffSet + Label2.Bottom + 20
    End Sub

    Private Sub GrafikListaFilerFormulär_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' Saves the position so the next dialog opens where this one closed.
        Grafik.EditFormPos = Me.Location
    End Sub


    Private Sub GrafikListaFilerFormulär_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The saved position sets the top. Left is replaced below.
        Me.Location = Grafik.EditFormPos

        ' Opens on whichever side of the parent has more room. For example, with a work area 1920
        ' wide and a parent from 100 to 900, there are 1020 pixels to the right against 100 to the
        ' left, so the form opens at 905.
        If (BasicInfo.WorkArea.Width - MyParentForm.Right) > MyParentForm.Left Then
            Me.Left = MyParentForm.Right + 5
        Else
            Me.Left = MyParentForm.Left - Me.Width - 5
        End If

        If FileType = False Then
            Me.Controls.Remove(PictureBox1)
            If IsNothing(MyGrafikSoundObjekt) Then
                MyGrafikSoundObjekt = New ClassRegulSound
            End If
        Else
            Me.Controls.Remove(StopButton)
        End If

        NumberOfRows = FileList.Count
        DataGridView1.RowCount = NumberOfRows

        ' The upper bound is NumberOfRows, so there is one more slot than rows. In sound mode the
        ' entries stay Nothing.
        ReDim ValidList(NumberOfRows)

        Call PopulateFileList()
        ' Taken after layout so a click on an invalid image can shrink the form back to the
        ' list-only width.
        SmallWidth = Me.Width
    End Sub
    Private Sub GrafikListaFilerFormulär_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Widens the form when the folder path in Label2 is longer than the form.
        If Label2.Width > Me.Width - 20 Then
            Me.Width = Label2.Width + 40
        End If
    End Sub

    Private Sub PopulateFileList()

        For RowCounter As Integer = 0 To NumberOfRows - 1
            Dim FileName As String
            FileName = FileList(RowCounter)
            DataGridView1.Rows(RowCounter).Cells(0).Value = System.IO.Path.GetFileName(FileName)

            If FileType = True Then
                ' Rows are coloured only in image mode. Red marks a file that Image.FromFile
                ' cannot load.
                If IsValidImage(FileName) Then
                    ValidList(RowCounter) = True
                    DataGridView1.Rows(RowCounter).Cells(0).Style.BackColor = Color.White
                Else
                    ValidList(RowCounter) = False
                    DataGridView1.Rows(RowCounter).Cells(0).Style.BackColor = Color.Red
                End If
            End If
        Next

    End Sub

    Function IsValidImage(ByVal filename As String) As Boolean
        Try
            Dim test As System.Drawing.Image
            test = System.Drawing.Image.FromFile(filename)
            test.Dispose()
        Catch err As System.OutOfMemoryException
            Return False
        End Try
        Return True
    End Function

    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        Dim Row As Integer
        Row = e.RowIndex

        ' RowIndex is -1 for the header row, so header clicks do nothing.
        If Row >= 0 And FileType = True Then
            If ValidList(Row) = False Then
                PictureBox1.Visible = False
                Me.Width = SmallWidth
                MsgBox("Ingen giltig bildfil !", MsgBoxStyle.SystemModal, "Ingen bildfil")
                Exit Sub
            End If

            PictureBox1.Visible = True
            PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
            Me.Width = SmallWidth + PictureBox1.Width + 10
            Dim OldImage As System.Drawing.Image = PictureBox1.Image
            PictureBox1.Image = System.Drawing.Image.FromFile(FileList(Row))
            If OldImage IsNot Nothing Then OldImage.Dispose()
        ElseIf Row >= 0 AndAlso FileType = False Then
            'Play Sound
            StopButton.Visible = True
            ' Ends both possible aliases before starting again, so only one sound plays at a time.
            If Not IsNothing(MyGrafikSoundObjekt.snd) Then
                MyGrafikSoundObjekt.snd.Kill(MyGrafikSoundObjekt.SoundAlias)
                MyGrafikSoundObjekt.snd.Kill("Testsound")
            End If
            MyGrafikSoundObjekt.InitiateSound()
            MyGrafikSoundObjekt.IntSound = 1
            MyGrafikSoundObjekt.snd.Name = MyGrafikSoundObjekt.SoundAlias
            With MyGrafikSoundObjekt
                Dim bx = .SoundPathAndFileName
                If .Tag = 0 Then
                    .snd.Name = "TestSound"
                End If

                ' The volume is ten times FixedVolume. For example, a FixedVolume of 50 plays at
                ' 500.
                .snd.Play(FileList(Row), False, CInt(10 * .FixedVolume))
            End With
        End If
    End Sub

    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click
        If Not IsNothing(MyGrafikSoundObjekt.snd) Then
            ' Uses the same Tag rule as playback, so the alias being ended is the one that was
            ' started.
            If MyGrafikSoundObjekt.Tag = 0 Then
                MyGrafikSoundObjekt.snd.Name = "TestSound" 'Used stop sound
                MyGrafikSoundObjekt.snd.Kill("TestSound")
            Else
                MyGrafikSoundObjekt.snd.Kill(MyGrafikSoundObjekt.SoundAlias)
            End If

        End If
    End Sub

End Class
