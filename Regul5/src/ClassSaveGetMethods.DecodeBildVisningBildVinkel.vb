Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Management


Partial Public Class ClassSaveGetMethods

    ''' <summary>
    ''' Reads one picture-display object from the split save-file fields, starting just after the
    ''' field Pos points at on entry; Pos is ByRef, so the caller continues from the last field
    ''' consumed, which is exactly 22 + 4 × NumberOfImages fields later (e.g. 3 images: Pos 100 on
    ''' entry, 134 on return). Fields must be read in this exact order, since one extra or missing
    ''' increment shifts every later field.
    ''' </summary>
    Private Sub DecodeGrafikObjektBildVisning(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByRef Mystrings As String(), ByRef Pos As Integer)


        Dim Mystr As String
        Dim i As Integer
        Dim BildVisningList As New ClassGrafikBildVisning(ItemNr)
        Dim RegGrafikBildVisning As ClassGrafik = RegModul.Grafik
        '
        Dim pictureIndex As Integer
        Dim Myimage As Image

        Dim m_BildVisning As New ClassGrafikBildVisning(ItemNr)
        ' Registers a new display object for picture BildNr before any field is read; every later
        ' write goes through Grafiklista(BildNr)(ItemNr) rather than m_BildVisning.
        RegGrafikBildVisning.AddBildVisningObjectToList(m_BildVisning, BildNr)


        ' Each field is read by pre-incrementing Pos, so with Pos = 40 on entry the X position is
        ' taken from index 41 and Y from 42.
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        ' The separator is normalised before CInt, and CInt rounds any fraction to the nearest
        ' integer with halves going to even, so a stored 12.5 would become 12.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).XposP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Mystr))
        '
        'YY
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).YposP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Mystr))
        '
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).BreddP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Mystr))
        '
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).LängdP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Mystr))
        '
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        ' Convert.ToBoolean accepts only "True" or "False" (any case) and throws FormatException
        ' for other text.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).OwntimerUsed = Convert.ToBoolean(Mystr)
        '
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        ' Like the position fields, the update rate goes through the separator conversion
        ' before CSng, which parses with the current culture.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).UpdateRate = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Mystr))
        '

        'New format (2015 05 14)
        'Filpath
        Pos = Pos + 1
        ' These four reads and the eight below only move Pos past fields that this method does not
        ' store, keeping AIndex and the image block aligned.
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        'Filename
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        'Filter
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        'Initialdirectory
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)


        Pos = Pos + 1
        Mystr = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))

        Pos = Pos + 1
        Mystr = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))

        Pos = Pos + 1
        Mystr = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))

        Pos = Pos + 1
        Mystr = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))

        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)

        Pos = Pos + 1
        Mystr = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))

        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)

        Pos = Pos + 1
        Mystr = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))


        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        ' Some fields come from RegModul.BasicInfo.Mystrings and others from the Mystrings
        ' parameter, both indexed by the same Pos.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).AIndex = CInt(Mystr)

        Pos = Pos + 1 'Note need to be +1 since it is a string array and it starts at 0
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        ' NumberOfImages sets how many four-field groups (picture, border, stretch, centre)
        ' follow; zero or a negative count skips the loop and reads no image fields.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).NumberOfImages = CInt(Mystr)

        For i = 1 To RegModul.Grafik.Grafiklista(BildNr)(ItemNr).NumberOfImages
            'Picture
            Pos = Pos + 1
            Mystr = RegModul.BasicInfo.Mystrings(Pos)

            'Skapa felbild 
            Myimage = RegModul.BasicMethod.CreateErrorBitMap(Mystr)

            ' The image list and the border, stretch and centre lists grow together by one entry
            ' per pass, so the same index addresses one image's settings in all four.
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).MyImagelist.add(Myimage)
            ' Count taken right after the add makes pictureIndex - 1 the zero-based index of the
            ' image just added; e.g. the second pass gives count 2 and index 1.
            pictureIndex = RegModul.Grafik.Grafiklista(BildNr)(ItemNr).MyImagelist.count

            ' The tag keeps the text read from the file for this image.
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).MyImagelist(pictureIndex - 1).tag = Mystr

            'Border
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).MyBorderlist.add(CBool(0))
            '
            Pos = Pos + 1
            Mystr = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos)) 'If there is no border the string contain nothing!

            ' The False placeholder added above gives the list an entry at pictureIndex - 1, so
            ' this indexed assignment has a slot to write into.
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).MyBorderlist(pictureIndex - 1) = Convert.ToBoolean(Mystr)

            'Stretch
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).MyStretchlist.add(CBool(0))
            '
            Pos = Pos + 1
            Mystr = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos)) 'If there is no stretch the string contain nothing!

            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).MyStretchlist(pictureIndex - 1) = Convert.ToBoolean(Mystr)

            'Center
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).Mycenterlist.add(CBool(0))
            '
            Pos = Pos + 1
            Mystr = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos)) 'If there is no center the string contain nothing!

            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).Mycenterlist(pictureIndex - 1) = Convert.ToBoolean(Mystr)
        Next


        'Kommentar
        Pos = Pos + 1
        ' The comment is taken as stored, without passing through BrädgårdKoll.
        Mystr = Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).comment = Mystr
        '
        Pos = Pos + 1
        ' This last read moves Pos onto the object's final field, which is where the caller
        ' resumes.
        Mystr = Mystrings(Pos)

    End Sub
    '
    Private Sub DecodeGrafikObjektBildVinkel(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByRef Mystrings As String(), ByRef Pos As Integer)

        Dim Mystr As String
        Dim BildVinkelList As New ClassGrafikBildVinkel
        Dim RegGrafikBildVinkel As ClassGrafik = RegModul.Grafik
        '
        Dim m_BildVinkel As New ClassGrafikBildVinkel
        ' The new object is registered for picture BildNr first; every later write goes through
        ' Grafiklista(BildNr)(ItemNr).
        RegGrafikBildVinkel.AddBildVinkelObjectToList(m_BildVinkel, BildNr)
        '
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).XposP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Mystr))
        '
        'YY
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).YposP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Mystr))
        '
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).BreddP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Mystr))
        '
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).LängdP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Mystr))
        '
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).OwntimerUsed = Convert.ToBoolean(Mystr)
        '
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).UpdateRate = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Mystr))
        '
        Pos = Pos + 1
        ' This field and the file path below are read but not stored; the next three increments
        ' skip filename, filter and initial directory without reading them.
        Mystr = RegModul.BasicInfo.Mystrings(Pos)

        'Filepath
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        'Filename
        Pos = Pos + 1
        'Filter
        Pos = Pos + 1
        'Initialdirectory
        Pos = Pos + 1

        Pos = Pos + 1
        Mystr = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))
        '
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        ' Scale and rotation limits are parsed with CSng directly, with no separator conversion.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).ScaleMin = CSng(Mystr)
        '
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).ScaleMax = CSng(Mystr)
        '
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).RotationMin = CSng(Mystr)
        '
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).RotationMax = CSng(Mystr)

        'Bnamnsynlig
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).BValueSynlig = CInt(Mystr)

        'OrigoIndex
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        ' OrigoIndex, AScaleIndex and ARotationIndex are stored as integers, so a non-integer
        ' string makes CInt throw or round.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).OrigoIndex = CInt(Mystr)
        'AScaleIndex
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).AScaleIndex = CInt(Mystr)

        'ARotationIndex
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).ARotationIndex = CInt(Mystr)

        'BGTransparent
        Pos = Pos + 1
        Mystr = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))
        ' The stored field is consumed to keep Pos aligned, and BGTransparent is set to False
        ' whatever it contains.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).BGTransparent = False

        'BGColor
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        ' The integer is a packed ARGB value, so -1 (all bits set) gives opaque white and 0 gives
        ' fully transparent black.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).BGColor = System.Drawing.Color.FromArgb(CInt(Mystr))

        'ConstantScaleValue
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        ' Unlike ScaleMin and ScaleMax, the constant scale and rotation values pass through
        ' separator conversion before CSng.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).ConstantScaleValue = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Mystr))

        'ConstantRotationValue
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).ConstantRotationValue = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Mystr))

        'NewImageFileName
        'Filename
        Pos = Pos + 1
        Mystr = RegModul.BasicInfo.Mystrings(Pos)
        ' The image file name is stored unchanged, with no check that the file exists.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).NewImageFileName = Mystr

        Pos = Pos + 1
        Mystr = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))
        ' FrameUsed, Stretch and center each go through BrädgårdKoll before Convert.ToBoolean,
        ' which throws unless the result is "True" or "False".
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).FrameUsed = Convert.ToBoolean(Mystr)
        '
        Pos = Pos + 1
        Mystr = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos)) 'If there is no stretch the string contain nothing!
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).Stretch = Convert.ToBoolean(Mystr)

        'Center
        Pos = Pos + 1
        Mystr = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos)) 'If there is no center the string contain nothing!

        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).center = Convert.ToBoolean(Mystr)
        '
        'Kommentar
        Pos = Pos + 1
        Mystr = Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).comment = Mystr
        '
        Pos = Pos + 1
        ' The final read leaves Pos on the object's thirtieth field for the caller.
        Mystr = Mystrings(Pos)

    End Sub
    '
End Class
