Namespace SpeechLib
''' <summary>
''' Reads and edits word pronunciations. Every LangId is a 16-bit language identifier, the same as
''' ResetGrammar's NewLanguage.
''' </summary>
<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), System.Runtime.InteropServices.Guid("DA41A7C2-5383-4DB2-916B-6C1719E3DB58"), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation), System.Runtime.InteropServices.ComVisible(True)> _
Public Interface ISpLexicon
    ''' <summary>
    ''' pWordPronunciationList is marked both In and Out, so the caller's struct is copied to the
    ''' native side and the filled struct is copied back into the same variable. dwFlags is a 32-bit
    ''' value passed through unchanged.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetPronunciations(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszWord As String, <System.Runtime.InteropServices.In()> ByVal LangId As System.UInt16, <System.Runtime.InteropServices.In()> ByVal dwFlags As UInteger, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.Out()> ByRef pWordPronunciationList As SPWORDPRONUNCIATIONLIST)
    ''' <summary>
    ''' The word, language, part of speech and pronunciation are all input only, and the two strings
    ''' cross as UTF-16.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub AddPronunciation(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszWord As String, <System.Runtime.InteropServices.In()> ByVal LangId As System.UInt16, <System.Runtime.InteropServices.In()> ByVal ePartOfSpeech As SPPARTOFSPEECH, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszPronunciation As String)
    ''' <summary>
    ''' Takes the same four arguments as AddPronunciation, so an entry is named here by repeating
    ''' the values it was added with.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub RemovePronunciation(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszWord As String, <System.Runtime.InteropServices.In()> ByVal LangId As System.UInt16, <System.Runtime.InteropServices.In()> ByVal ePartOfSpeech As SPPARTOFSPEECH, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszPronunciation As String)
    ''' <summary>
    ''' pdwGeneration is ByRef with no attributes, so it is marshaled in and out and comes back as
    ''' an unsigned 32-bit value.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetGeneration(ByRef pdwGeneration As UInteger)
    ''' <summary>
    ''' pdwGeneration and pWordList are both In and Out: the values the caller puts in them reach
    ''' the native side, and the results replace them. This lets one variable carry a generation
    ''' value from call to call.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetGenerationChange(<System.Runtime.InteropServices.In()> ByVal dwFlags As UInteger, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.Out()> ByRef pdwGeneration As UInteger, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.Out()> ByRef pWordList As SPWORDLIST)
    ''' <summary>
    ''' pdwGeneration, pdwCookie and pWordList are all In and Out, so keeping the same variables
    ''' between calls lets each returned cookie be sent back on the next call.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetWords(<System.Runtime.InteropServices.In()> ByVal dwFlags As UInteger, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.Out()> ByRef pdwGeneration As UInteger, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.Out()> ByRef pdwCookie As UInteger, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.Out()> ByRef pWordList As SPWORDLIST)
End Interface
End Namespace
