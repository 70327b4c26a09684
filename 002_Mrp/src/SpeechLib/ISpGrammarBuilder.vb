Namespace SpeechLib
''' <summary>
''' Builds a grammar from states and transitions. The IntPtr values handed out here are opaque
''' handles that are only passed back to this builder, never read directly.
''' </summary>
<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), System.Runtime.InteropServices.Guid("8137828F-591A-4A42-BE58-49EA7EBAAC68"), System.Runtime.InteropServices.ComVisible(True)> _
Public Interface ISpGrammarBuilder
    ''' <summary>
    ''' Takes one unsigned 16-bit language value and returns nothing; like the other members here,
    ''' it reports failures as exceptions.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub ResetGrammar(<System.Runtime.InteropServices.In()> ByVal NewLanguage As System.UInt16)
    ''' <summary>
    ''' fCreateIfNotExist is a 32-bit Integer used as a BOOL, so 0 means false and any nonzero
    ''' value, such as 1, means true. The handle returned in phInitialState is the starting point
    ''' for CreateNewState and the transition calls.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub [GetRule](<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszRuleName As String, <System.Runtime.InteropServices.In()> ByVal dwRuleId As UInteger, <System.Runtime.InteropServices.In()> ByVal dwAttributes As UInteger, <System.Runtime.InteropServices.In()> ByVal fCreateIfNotExist As Integer, <System.Runtime.InteropServices.Out()> ByRef phInitialState As System.IntPtr)
    ''' <summary>
    ''' hState is one of the handles this builder returned, passed back by value.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub ClearRule(ByVal hState As System.IntPtr)
    ''' <summary>
    ''' hState is an existing handle, such as one from GetRule. phState is ByRef with no direction
    ''' attribute, so it is sent across and then overwritten with the handle of the new state.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub CreateNewState(ByVal hState As System.IntPtr, ByRef phState As System.IntPtr)
    ''' <summary>
    ''' Links hFromState to hToState on the text psz. Both strings become native UTF-16 and Weight
    ''' is a 32-bit float. pPropInfo has no direction attribute, so it goes by reference in both
    ''' directions.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub AddWordTransition(ByVal hFromState As System.IntPtr, ByVal hToState As System.IntPtr, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal psz As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszSeparators As System.String, ByVal eWordType As SpeechLib.SPGRAMMARWORDTYPE, ByVal Weight As Single, <System.Runtime.InteropServices.ComAliasName("SpeechLib.SPPROPERTYINFO")> ByRef pPropInfo As SpeechLib.SPPROPERTYINFO)
    ''' <summary>
    ''' Works like AddWordTransition, but the transition goes through another rule, identified by
    ''' its handle hRule from GetRule rather than by a word string.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub AddRuleTransition(ByVal hFromState As System.IntPtr, ByVal hToState As System.IntPtr, ByVal hRule As System.IntPtr, ByVal Weight As Single, <System.Runtime.InteropServices.ComAliasName("SpeechLib.SPPROPERTYINFO")> ByRef pPropInfo As SpeechLib.SPPROPERTYINFO)
    ''' <summary>
    ''' Attaches a name and value pair of strings to hRuleState; both strings are sent in only, as
    ''' UTF-16.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub AddResource(<System.Runtime.InteropServices.In()> ByVal hRuleState As System.IntPtr, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszResourceName As String, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszResourceValue As String)
    ''' <summary>
    ''' Unlike ISpAudio.Commit, this belongs to the builder rather than a stream, and its dwReserved
    ''' value is passed through unchanged.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub Commit(ByVal dwReserved As UInteger)
End Interface
End Namespace
