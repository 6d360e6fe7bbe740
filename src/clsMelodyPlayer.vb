Imports System.Collections.Generic
Imports System.IO

''' <summary>
''' Builds 8-bit mono 8000 Hz PCM from a melody string and plays it with My.Computer.Audio.
''' </summary>
Public Class clsMelodyPlayer
    Private bytMelody()() As Byte
    Private intNoteTime As Integer
    ''' <summary>
    ''' 8-bit WAV samples are unsigned, so 128 is the silent midpoint and tones swing Volume either
    ''' side of it (108 to 148).
    ''' </summary>
    Private Const WavOffset As Byte = 128
    Private Const SampleRate As Integer = 8000
    ''' <summary>
    ''' Milliseconds of silence after every note, and also the factor that turns 10 ms units into
    ''' milliseconds.
    ''' </summary>
    Private Const GapTime As Integer = 10
    Private Const Volume As Integer = 20
    Private Enum AudioFormat
        PCM = 1
    End Enum

    ''' <summary>
    ''' Wraps raw samples in a 44-byte RIFF/WAVE header. The fixed bytes preset the chunk tags and
    ''' format fields, and the sizes are filled in below.
    ''' </summary>
    Private Sub PlayWaveData(ByVal WaveData As Byte(), ByVal Channels As Integer, ByVal SampleRate As Integer, _
                             ByVal BitsPerSample As Integer)
        Dim CompleteWaveData(43) As Byte

        'Apply the WAVE header
        CompleteWaveData(0) = &H52
        CompleteWaveData(1) = &H49
        CompleteWaveData(2) = &H46
        CompleteWaveData(3) = &H46
        CompleteWaveData(8) = &H57
        CompleteWaveData(9) = &H41
        CompleteWaveData(10) = &H56
        CompleteWaveData(11) = &H45
        CompleteWaveData(12) = &H66
        CompleteWaveData(13) = &H6D
        CompleteWaveData(14) = &H74
        CompleteWaveData(15) = &H20
        CompleteWaveData(16) = &H10
        CompleteWaveData(17) = &H0
        CompleteWaveData(18) = &H0
        CompleteWaveData(19) = &H0
        CompleteWaveData(20) = &H1
        CompleteWaveData(21) = &H0
        CompleteWaveData(22) = &H1
        CompleteWaveData(23) = &H0
        CompleteWaveData(24) = &H40
        CompleteWaveData(25) = &H1F
        CompleteWaveData(26) = &H0
        CompleteWaveData(27) = &H0
        CompleteWaveData(28) = &H40
        CompleteWaveData(29) = &H1F
        CompleteWaveData(30) = &H0
        CompleteWaveData(31) = &H0
        CompleteWaveData(32) = &H1
        CompleteWaveData(33) = &H0
        CompleteWaveData(34) = &H8
        CompleteWaveData(35) = &H0
        CompleteWaveData(36) = &H64
        CompleteWaveData(37) = &H61
        CompleteWaveData(38) = &H74
        CompleteWaveData(39) = &H61

        'Update the specific bytes
        Array.ConstrainedCopy(BitConverter.GetBytes(Channels), 0, CompleteWaveData, 22, 2)
        Array.ConstrainedCopy(BitConverter.GetBytes(SampleRate), 0, CompleteWaveData, 24, 4)
        ' Byte rate and block align: 8000 and 1 for 8-bit mono at 8000 Hz.
        Array.ConstrainedCopy(BitConverter.GetBytes(CInt((BitsPerSample / 8) * Channels * SampleRate)), 0, CompleteWaveData, 28, 4)
        Array.ConstrainedCopy(BitConverter.GetBytes(CInt((BitsPerSample / 8) * Channels)), 0, CompleteWaveData, 32, 2)

        'Add the wave data to the wave file data
        Array.Resize(CompleteWaveData, CompleteWaveData.Length + WaveData.Length)
        Array.ConstrainedCopy(BitConverter.GetBytes(WaveData.Length), 0, CompleteWaveData, 40, 4)
        Array.ConstrainedCopy(WaveData, 0, CompleteWaveData, 44, WaveData.Length)

        'Set the bytes that specify the lengths of the wav stream
        Array.ConstrainedCopy(BitConverter.GetBytes(CompleteWaveData.Length - 8), 0, CompleteWaveData, 4, 4)

        'Play the melody. The stream stays open: Background play reads it after this returns.
        My.Computer.Audio.Play(New MemoryStream(CompleteWaveData), AudioPlayMode.Background)
    End Sub

    ''' <summary>
    ''' Each digit starts a note, and 8, 9, * and # modify the note in progress; any other character
    ''' is ignored. NoteTime_10mS is in 10 ms units, so 25 gives 250 ms notes.
    ''' </summary>
    Public Sub PlayMelody(ByVal NotesToPlay As String, ByVal NoteTime_10mS As Integer)
        Dim lstByte As New List(Of Byte())
        Dim intIndex As Integer
        Dim objNote As clsNote = Nothing
        Dim bytNewBeat() As Byte

        ' An empty string returns here, so the loop always leaves a note for the final add below.
        If NotesToPlay.Length = 0 Then Exit Sub

        'Set the note time
        intNoteTime = NoteTime_10mS * GapTime

        'Create and add the audio data to a list
        For intIndex = 0 To NotesToPlay.Length - 1
            If objNote Is Nothing Then objNote = New clsNote(intNoteTime)
            ' True means this digit begins the next note. Stepping the index back makes the next
            ' pass feed the same digit to a fresh note.
            If objNote.DecodeNoteData(NotesToPlay.Substring(intIndex, 1)) Then
                intIndex -= 1

                'Add the wave data to the list and clear the current object and add another gap to the list for natural sounding melodies
                lstByte.Add(objNote.WaveData)
                ' A 10 ms pause (80 samples) follows each note so repeated notes stay distinct.
                objNote = New clsNote(GapTime)
                lstByte.Add(objNote.WaveData)
                objNote = Nothing
            End If
        Next

        'Add the last beat and then assemble and play the melody
        lstByte.Add(objNote.WaveData)
        PlayWaveData(AssembleWaveList(lstByte), 1, SampleRate, 8)
    End Sub

    ''' <summary>
    ''' Joins the per-note sample arrays in order; the first pass sizes the result so each array is
    ''' copied once.
    ''' </summary>
    Private Function AssembleWaveList(ByVal NotesList As List(Of Byte())) As Byte()
        Dim NewAudio() As Byte = Nothing
        Dim bytACL As Byte()
        Dim intLength As Integer
        Dim intPointer As Integer

        'Get the correct lengths for each section of data
        For Each bytACL In NotesList
            intLength += bytACL.Length
        Next

        'Load the audio data
        Array.Resize(NewAudio, intLength)

        For Each bytACL In NotesList
            intLength = bytACL.Length
            Array.ConstrainedCopy(bytACL, 0, NewAudio, intPointer, intLength)
            intPointer += intLength
        Next

        Return NewAudio
    End Function

''' <summary>
''' Collects one note from the melody string and renders it as PCM samples.
''' </summary>
Private Class clsNote
    Private NoteLookupPointer As Integer
    Private NoteTime As Integer
    Private Octive As Integer
    Private NoteReceived As Boolean
    ''' <summary>
    ''' Index 0 is silence; indices 1 to 33 are semitones in step with NotesPointer.
    ''' </summary>
    Private NoteFrequency() As Double = {0, 261.63, 277.18, 293.66, 311.13, 329.63, 349.23, 369.99, 392, 415.3, 440, _
                                         466.16, 493.88, 523.25, 554.37, 587.33, 622.25, 659.26, 698.46, 739.99, _
                                         783.99, 830.61, 880, 932.33, 987.77, 1046.5, 1108.73, 1174.66, 1244.51, _
                                         1318.51, 1396.91, 1479.98, 1567.98, 1661.22}

    Public Enum NotesPointer
        Pause
        C4
        Cs4
        D4
        Ds4
        E4
        F4
        Fs4
        G4
        Gs4
        A4
        As4
        B4
        C5
        Cs5
        D5
        Ds5
        E5
        F5
        Fs5
        G5
        Gs5
        A5
        As5
        B5
        C6
        Cs6
        D6
        Ds6
        E6
        F6
        Fs6
        G6
        Gs6
        Gap
        NumberOfNotes
    End Enum

    ''' <summary>
    ''' Semitone offset within one octave, as held in NoteLookupPointer.
    ''' </summary>
    Public Enum NoteLookupPointers
        Pause
        C
        Csharp
        D
        Dsharp
        E
        F
        Fsharp
        G
        Gsharp
        A
        Asharp
        B
    End Enum

    Public Sub New(ByVal Time As Integer)
        'Initialise the Note pointer and time
        NoteTime = Time
    End Sub


    ''' <summary>
    ''' Returns True only when a second digit arrives for a note that already has one. Modifiers
    ''' apply to the note being built, and # only counts after its digit because the digit
    ''' assignment replaces the pointer.
    ''' </summary>
    Public Function DecodeNoteData(ByVal NoteData As String) As Boolean
        Select Case NoteData
            Case "0" To "7"
                'Check to see if the note is already configured
                If NoteReceived Then
                    Return True
                Else
                    'Set the note pointer to the correct note looked up on the next line and set indicate that a note has been received
                    NoteLookupPointer = NoteNumber(NoteData)
                    NoteReceived = True
                End If
            Case "8"   'Half the time
                ' Integer halving: 250 ms becomes 125, then 62.
                NoteTime \= 2
            Case "9"   'Double the time
                NoteTime *= 2
            Case "*"   'Raise an octive
                Octive += 1
            Case "#"   'Increment the note frequency pointer by one semitone
                NoteLookupPointer += 1
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Maps melody digits to NoteLookupPointers offsets: 1 C, 2 D, 3 E, 4 F, 5 G, 6 A, 7 B.
    ''' </summary>
    Private Function NoteNumber(ByVal NoteData As String) As Integer
        Select Case NoteData
            Case "0"
                Return 0  'Pause
            Case "1"
                Return 1
            Case "2"
                Return 3
            Case "3"
                Return 5
            Case "4"
                Return 6
            Case "5"
                Return 8
            Case "6"
                Return 10
            Case "7"
                Return 12
            Case Else
                Return 0
        End Select
    End Function

    Public Function WaveData() As Byte()
        Dim FrequencyPointer As Integer

        ' Each * lifts the pointer 12 semitones: digit 6 with one * gives 10 + 12 = 22, which is
        ' 880 Hz.
        FrequencyPointer = NoteLookupPointer + Octive * 12

        'Check the frequency is within range
        If FrequencyPointer > NotesPointer.Gs6 Then FrequencyPointer = NotesPointer.Pause

        'Check to see if the note is a pause or otherwise
        If NoteLookupPointer = NoteLookupPointers.Pause Then
            Return PauseData(NoteTime)
        Else
            Return ToneData(NoteFrequency(FrequencyPointer), NoteTime)
        End If
    End Function

    Private Function ToneData(ByVal ToneFrequency As Double, ByVal Length_mS As Integer) As Byte()
        Dim NumberOfSamples As Integer
        Dim WaveData() As Byte
        Dim SampleNumber As Integer
        Dim SampleTime, Angle As Double

        ' At 8000 samples per second, 250 ms gives 2000 samples and 125 ms gives 1000.
        NumberOfSamples = CInt(SampleRate * (Length_mS / 1000))

        'If necessary then add another sample to ensure that every frame is exactly the same
        If NumberOfSamples And &H1 Then NumberOfSamples += 1

        ReDim WaveData(NumberOfSamples - 1)

        'Get the time of each PCM sample in milliseconds
        SampleTime = 1 / ToneFrequency * 1000

        'Assuming that the PCM sample rate is known, Angle is the time in milliseconds of one sample
        Angle = 1000 / SampleRate

        'Apply the sine wave data and add the WAVE offset which centres the data. NOTE. Volume can be used to adjust the amplitude of the waveform. 
        For SampleNumber = 0 To NumberOfSamples - 1
            ' Angle * SampleNumber / SampleTime counts cycles, equal to SampleNumber * frequency /
            ' 8000; at 440 Hz each sample advances 0.055 cycle. Values stay within 108 to 148, so
            ' CByte never overflows.
            WaveData(SampleNumber) = CByte(Math.Sin(Angle * SampleNumber / SampleTime * 2 * Math.PI) * Volume + WavOffset)
        Next

        Return WaveData
    End Function

    ''' <summary>
    ''' Fills with the midpoint value, which is silence for unsigned 8-bit PCM.
    ''' </summary>
    Private Function PauseData(ByVal Length_mS As Integer) As Byte()
        Dim WaveData() As Byte = Nothing
        Dim SampleNumber As Integer
        Dim NumberOfSamples As Integer

        NumberOfSamples = CInt(SampleRate * (Length_mS / 1000))

        'If necessary then add another sample to ensure that every frame is exactly the same
        If NumberOfSamples And &H1 Then NumberOfSamples += 1

        Array.Resize(WaveData, NumberOfSamples)

        For SampleNumber = 0 To NumberOfSamples - 1
            WaveData(SampleNumber) = WavOffset
        Next

        Return WaveData
    End Function
End Class
End Class
