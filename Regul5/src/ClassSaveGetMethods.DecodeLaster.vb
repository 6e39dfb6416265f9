Imports System
Imports System.Windows.Forms
Imports System.Security.Permissions
Imports System.Math
Imports System.Drawing
Imports Microsoft.Win32

Partial Public Class ClassSaveGetMethods

    ''' <summary>
    ''' Pos always points at the last row already consumed, and each read first increments it. On
    ''' return, Pos and currentrow are left at the end of this block so the caller can continue from
    ''' there.
    ''' </summary>
    Public Sub DecodeConfigStrings_LastInfo_v5(ByRef Pos As Integer, ByRef currentrow As String)
        Dim LocalS As String

        ' The outer loop is que and the inner loop is Index, so all 20 label blocks of Last(1) are
        ' read before any block of Last(2). That makes 400 blocks in total.
        For que As Integer = 1 To 20

            For Index As Integer = 1 To 20

                ' Both areas are read with the same Pos and Index, in this order. How far these
                ' calls move Pos is decided inside GetAreaFromMyStrings.
                LastInfo.Last(que).LastLabelArea.GetAreaFromMyStrings(Pos, Index)
                LastInfo.Last(que).LastSetRutaArea.GetAreaFromMyStrings(Pos, Index)
                ' Each label coordinate is kept only if it lies above 0 and at most 95, and
                ' anything else becomes 10. For example, LeftProc 120 becomes 10, 0 becomes 10,
                ' and 50 is kept.
                If LastInfo.Last(que).LastLabelArea.LeftProc(Index) > 95 Then LastInfo.Last(que).LastLabelArea.LeftProc(Index) = 10
                If LastInfo.Last(que).LastLabelArea.LeftProc(Index) <= 0 Then LastInfo.Last(que).LastLabelArea.LeftProc(Index) = 10
                If LastInfo.Last(que).LastLabelArea.TopProc(Index) > 95 Then LastInfo.Last(que).LastLabelArea.TopProc(Index) = 10
                If LastInfo.Last(que).LastLabelArea.TopProc(Index) <= 0 Then LastInfo.Last(que).LastLabelArea.TopProc(Index) = 10
                If LastInfo.Last(que).LastLabelArea.WidthProc(Index) > 95 Then LastInfo.Last(que).LastLabelArea.WidthProc(Index) = 10
                If LastInfo.Last(que).LastLabelArea.WidthProc(Index) <= 0 Then LastInfo.Last(que).LastLabelArea.WidthProc(Index) = 10
                If LastInfo.Last(que).LastLabelArea.HeightProc(Index) > 95 Then LastInfo.Last(que).LastLabelArea.HeightProc(Index) = 10
                If LastInfo.Last(que).LastLabelArea.HeightProc(Index) <= 0 Then LastInfo.Last(que).LastLabelArea.HeightProc(Index) = 10
                ' Version "4" files have two extra rows at this point, which are stepped over so
                ' the three flags below line up.
                If VersionMajor = "4" Then
                    Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                    Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                End If
                ' Convert.ToBoolean accepts only "True" or "False" (any case) and throws
                ' FormatException otherwise, so the BrädgårdKoll result must be one of those.
                Pos = Pos + 1 : currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                LastInfo.Last(que).Synlig(Index) = Convert.ToBoolean(currentrow)
                Pos = Pos + 1 : currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                LastInfo.Last(que).Ram(Index) = Convert.ToBoolean(currentrow)
                Pos = Pos + 1 : currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                LastInfo.Last(que).Trans(Index) = Convert.ToBoolean(currentrow)
                ' DecodeFont receives the row array and Pos, so the font rows are read from the
                ' position reached by the three flags above.
                LastInfo.Last(que).Font_(Index) = DecodeFont(BasicInfo.Mystrings, Pos)
                ' Version "4" stores two Win32 colours after the font. These are assigned to the
                ' whole Last(que), not per Index, so the values read in the Index 20 pass are the
                ' ones that remain.
                If VersionMajor = "4" Then
                    Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                    ' Val returns 0 for non-numeric text, so an unreadable row gives FromWin32(0),
                    ' which is black. FromWin32 always yields an opaque colour.
                    Dim c As Color = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    LastInfo.Last(que).TextColor = c
                    Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                    c = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    LastInfo.Last(que).BgColor = c
                End If
                ' Seven rows are stepped over here: three without reading, then five reads whose
                ' values are discarded, one of which happens without a further increment. This
                ' keeps Pos aligned with the next label block.
                Pos = Pos + 1
                Pos = Pos + 1
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos) : LocalS = currentrow
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LocalS = currentrow
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LocalS = currentrow
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LocalS = currentrow
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LocalS = currentrow

            Next
        Next
    End Sub

    ''' <summary>
    ''' Each of the 20 load channels is read as one block. In versions other than "5" a block is 15
    ''' rows; in version "5" it is 51 rows: 10 fields, 5 extra fields, 30 sine rows, the comment and
    ''' 5 trailing rows.
    ''' </summary>
    Public Sub DecodeConfigStrings_Laster(ByRef Pos As Integer, ByRef currentrow As String)
        Dim LocalS As String

        For index As Integer = 1 To 20
            Pos = Pos + 1 : currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            LastInfo.Last(index).Auto = Convert.ToBoolean(currentrow)
            ' CSng and CInt convert strings using the current culture. The text therefore goes
            ' through ConvertToCorrectDecimalSeparator first.
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            LastInfo.Last(index).Startvärde = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            ' The working value starts equal to the loaded start value.
            LastInfo.Last(index).Värde = LastInfo.Last(index).Startvärde
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LastInfo.Last(index).Enhet = currentrow
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LastInfo.Last(index).Min = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LastInfo.Last(index).Max = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            ' CInt rounds half to even, so a stored 2.5 becomes 2 and 3.5 becomes 4.
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LastInfo.Last(index).Minimitid = CInt(CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)))
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LastInfo.Last(index).Maximitid = CInt(CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)))
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LastInfo.Last(index).Minimiändring = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LastInfo.Last(index).Maximiändring = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LastInfo.Last(index).Fördelning = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            ' Only an exact "5" reads the extended fields. Any other version, "4" included, leaves
            ' them at their current values and goes straight to the trailing rows.
            If (VersionMajor = "5") Then
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LastInfo.Last(index).UpdateRate = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                ' Version "5" colours are signed ARGB integers; for example, -16777216 is opaque
                ' black. CInt throws InvalidCastException on text that is not numeric.
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LastInfo.Last(index).TextColor = Color.FromArgb(CInt(currentrow))
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LastInfo.Last(index).BgColor = Color.FromArgb(CInt(currentrow))
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LastInfo.Last(index).Decimals = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LastInfo.Last(index).AutoOffset = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))

                ' There are ten sine disturbances per channel, each taking three rows: used flag,
                ' amplitude and wavelength.
                For que As Integer = 1 To 10
                    Pos = Pos + 1 : currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                    LastInfo.Last(index).SinusUsed(que) = Convert.ToBoolean(currentrow)
                    Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                    LastInfo.Last(index).SinusAmplitude(que) = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                    Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                    LastInfo.Last(index).SinusWaveLength(que) = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                Next
                ' The comment is the last field of the version "5" block and is stored as the raw
                ' row text.
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                LastInfo.Last(index).Comment = currentrow
            End If
            ' Five trailing rows end every channel block and are consumed so the next channel
            ' starts at the correct row.
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LocalS = currentrow
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LocalS = currentrow
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LocalS = currentrow
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LocalS = currentrow
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LocalS = currentrow
        Next
    End Sub

    ''' <summary>
    ''' Reads the eight regulator display colours in a fixed order: background, Bor, Arv, Ext, Uts,
    ''' Skal, Meto and Larm. The caller's row order must match this exactly.
    ''' </summary>
    Public Sub DecodeConfigStrings_RegRutEgenskaper(ByRef Pos As Integer, ByRef currentrow As String)
        Dim LocalS As String

        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
        ' Only "4" uses the Win32 colour format; every other version value takes the ARGB branch.
        If VersionMajor = "4" Then
            Dim c As Color = ColorTranslator.FromWin32(CInt(Val(currentrow)))
            Reg.RegRutEgenskaper.Bg_farg = c
        Else
            ' Unlike the Val path above, CInt fails on a non-numeric row instead of giving black.
            Reg.RegRutEgenskaper.Bg_farg = Color.FromArgb(CInt(currentrow))
        End If

        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
        If VersionMajor = "4" Then
            Dim c As Color = ColorTranslator.FromWin32(CInt(Val(currentrow)))
            Reg.RegRutEgenskaper.Bor_farg = c
        Else
            Reg.RegRutEgenskaper.Bor_farg = Color.FromArgb(CInt(currentrow))
        End If

        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
        If VersionMajor = "4" Then
            Dim c As Color = ColorTranslator.FromWin32(CInt(Val(currentrow)))
            Reg.RegRutEgenskaper.Arv_farg = c
        Else
            Reg.RegRutEgenskaper.Arv_farg = Color.FromArgb(CInt(currentrow))
        End If


        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
        If VersionMajor = "4" Then
            Dim c As Color = ColorTranslator.FromWin32(CInt(Val(currentrow)))
            Reg.RegRutEgenskaper.Ext_farg = c
        Else
            Reg.RegRutEgenskaper.Ext_farg = Color.FromArgb(CInt(currentrow))
        End If

        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
        If VersionMajor = "4" Then
            Dim c As Color = ColorTranslator.FromWin32(CInt(Val(currentrow)))
            Reg.RegRutEgenskaper.Uts_farg = c
        Else
            Reg.RegRutEgenskaper.Uts_farg = Color.FromArgb(CInt(currentrow))
        End If

        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
        If VersionMajor = "4" Then
            Dim c As Color = ColorTranslator.FromWin32(CInt(Val(currentrow)))
            Reg.RegRutEgenskaper.Skal_farg = c
        Else
            Reg.RegRutEgenskaper.Skal_farg = Color.FromArgb(CInt(currentrow))
        End If


        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
        If VersionMajor = "4" Then
            Dim c As Color = ColorTranslator.FromWin32(CInt(Val(currentrow)))
            Reg.RegRutEgenskaper.Meto_farg = c
        Else
            Reg.RegRutEgenskaper.Meto_farg = Color.FromArgb(CInt(currentrow))
        End If


        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
        If VersionMajor = "4" Then
            Dim c As Color = ColorTranslator.FromWin32(CInt(Val(currentrow)))
            Reg.RegRutEgenskaper.Larm_farg = c
        Else
            Reg.RegRutEgenskaper.Larm_farg = Color.FromArgb(CInt(currentrow))
        End If

        ' Five trailing rows follow the colours and are consumed so Pos ends after this whole
        ' section.
        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LocalS = currentrow
        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LocalS = currentrow
        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LocalS = currentrow
        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LocalS = currentrow
        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos) : LocalS = currentrow

    End Sub

End Class
