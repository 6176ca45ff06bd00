' Plain stand-in for SpeechLib (SAPI), a speech device not to be had here: a recogniser that,
' while dictation is active, "hears" the lines of the text file named by the environment variable
' DD_SPEECH_FILE, one phrase a recognition.
Namespace Global.SpeechLib
    Public Enum SpeechRuleState
        SGDSInactive = 0
        SGDSActive = 1
    End Enum

    Public Enum SpeechLoadOption
        SLOStatic = 0
    End Enum

    Public Enum SpeechRecognitionType
        SRTStandard = 0
    End Enum

    Public Class ISpeechPhraseInfo
        Private Phrase As String

        Friend Sub New(ByVal Phrase As String)
            Me.Phrase = Phrase
        End Sub

        Public Function GetText() As String
            Return Phrase
        End Function
    End Class

    Public Class ISpeechRecoResult
        Public ReadOnly PhraseInfo As ISpeechPhraseInfo

        Friend Sub New(ByVal Phrase As String)
            PhraseInfo = New ISpeechPhraseInfo(Phrase)
        End Sub
    End Class

    Public Delegate Sub _ISpeechRecoContextEvents_RecognitionEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal RecognitionType As SpeechRecognitionType, ByVal Result As ISpeechRecoResult)

    Public Class ISpeechRecoGrammar
        Private Context As SpSharedRecoContext

        Friend Sub New(ByVal Context As SpSharedRecoContext)
            Me.Context = Context
        End Sub

        ''' <summary>
        ''' In this stub the topic and load option are ignored and nothing is loaded, while SAPI's
        ''' DictationLoad loads the dictation grammar for that topic.
        ''' </summary>
        Public Sub DictationLoad(Optional ByVal TopicName As String = "", Optional ByVal LoadOption As SpeechLoadOption = SpeechLoadOption.SLOStatic)
        End Sub

        ''' <summary>Active: the phrases of the file are heard in turn, on the caller's thread's message loop.</summary>
        Public Sub DictationSetState(ByVal State As SpeechRuleState)
            Context.SetListening(State = SpeechRuleState.SGDSActive)
        End Sub
    End Class

    Public Class SpSharedRecoContext
        Private WithEvents Clock As New System.Windows.Forms.Timer With {.Interval = 300}
        Private Phrases As New Queue(Of String)
        Private Stream As Integer

        Public Event Recognition As _ISpeechRecoContextEvents_RecognitionEventHandler

        Public Function CreateGrammar(Optional ByVal GrammarId As Object = 0) As ISpeechRecoGrammar
            Return New ISpeechRecoGrammar(Me)
        End Function

        Friend Sub SetListening(ByVal Active As Boolean)
            Clock.Enabled = False
            If Not Active Then Exit Sub
            Phrases.Clear()
            Dim Source As String = Environment.GetEnvironmentVariable("DD_SPEECH_FILE")
            If String.IsNullOrEmpty(Source) OrElse Not IO.File.Exists(Source) Then Exit Sub
            For Each Line As String In IO.File.ReadAllLines(Source)
                If Line.Trim() <> "" Then Phrases.Enqueue(Line)
            Next
            Clock.Enabled = True
        End Sub

        Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
            If Phrases.Count = 0 Then
                Clock.Enabled = False
                Exit Sub
            End If
            Stream += 1
            ' Here StreamPosition is always 0 and each result is a queued line of the file; SAPI
            ' reports the real position of the recognised audio in the stream.
            RaiseEvent Recognition(Stream, 0, SpeechRecognitionType.SRTStandard, New ISpeechRecoResult(Phrases.Dequeue()))
        End Sub
    End Class
End Namespace
