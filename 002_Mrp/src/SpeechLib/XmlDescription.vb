Namespace SpeechLib

End Namespace
