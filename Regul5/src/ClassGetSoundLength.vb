''' <summary>
''' Type of SoundSetupFormulär's MyGetSoundLengthRoutine array. The form reads a sound file's length
''' itself (GetMP3LenghtOfSound, through CreateObject("Shell.Application")), and nothing calls a
''' member of this class, so it holds none.
''' </summary>
Public Class ClassGetSoundLength
End Class
