' Declares managed views of native speech-recognition COM interfaces, so that .NET code can drive
' a recognizer, its recognition contexts, their grammars and the results they produce through
' runtime-callable wrappers. Each interface is IUnknown-based and imported, so the runtime binds
' calls by vtable slot in declared order rather than by name. The recognizer hands out contexts
' through CreateRecoContext, and grammars and results can hand back their context through
' GetRecoContext. Grammar building passes opaque state handles from GetRule and CreateNewState
' into the transition and resource methods. No managed state is kept: every call goes straight to
' the native object behind the wrapper.
Imports System.Runtime.InteropServices

Namespace SpeechLib
''' <summary>
''' This interface declares no Inherits, so its first method takes the first slot after IUnknown's
''' three: SetGrammarOptions is slot 3, GetGrammarOptions slot 4 and SetAdaptationData2 slot 5.
''' Reordering, inserting or deleting a member shifts every later slot and sends calls to the wrong
''' native method. The Guid is the interface id the runtime asks for with QueryInterface when a
''' wrapper is cast to this type, so it has to stay exactly as written.
''' </summary>
<System.Runtime.InteropServices.ComImport(),  _
 System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted),  _
 System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown),  _
 System.Runtime.InteropServices.Guid("BEAD311C-52FF-437F-9464-6B21054CA73D"),  _
 System.Runtime.InteropServices.ComVisible(True)>  _
Public Interface ISpRecoContext2
	''' <summary>
	''' Every member in this file is InternalCall on a ComImport interface, so the runtime supplies
	''' the body. None uses PreserveSig, so a failing HRESULT is thrown as a COMException and any
	''' success code is dropped, which is why each method is a Sub. The options go across as a raw
	''' UInt32 bit set with no range check on the managed side.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetGrammarOptions(<System.Runtime.InteropServices.[In]()> ByVal eGrammarOptions As UInt32)
	
	''' <summary>
	''' Out with ByRef means the native side writes the value and the marshaler copies it back into
	''' the caller's variable, so any value the caller held before is overwritten.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetGrammarOptions(<System.Runtime.InteropServices.Out()> ByRef peGrammarOptions As UInt32)
	
	''' <summary>
	''' Both strings are marshaled as null-terminated UTF-16 pointers that stay valid only for the
	''' duration of the call. The length argument is sent exactly as given and is never computed
	''' from pAdaptationData, so the caller must keep the two consistent. eRelevance is sent as the
	''' underlying value of the enum.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetAdaptationData2(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pAdaptationData As String, ByVal cch As UInt32, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pTopicName As String, ByVal eAdaptationSettings As UInt32, ByVal eRelevance As SPADAPTATIONRELEVANCE)
	
End Interface
''' <summary>
''' A .NET ComImport interface does not carry its base interface's slots into its own vtable. The
''' builder methods are therefore declared again here with Shadows, ahead of the grammar's own
''' members. Counting from slot 3, ResetGrammar through Commit fill slots 3 to 10, and GetGrammarId
''' lands on slot 11. Removing one of these repeated declarations would move every grammar method
''' down one slot.
''' </summary>
<System.Runtime.InteropServices.ComImport(),  _
 System.Runtime.InteropServices.Guid("2177DB29-7F45-47D0-8554-067E91C80502"),  _
 System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted),  _
 System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown),  _
 System.Runtime.InteropServices.ComVisible(True)>  _
Public Interface ISpRecoGrammar
	Inherits ISpGrammarBuilder
	''' <summary>
	''' NewLanguage is a 16-bit language identifier passed by value. This is the first repeated base
	''' slot, and the order from here through Commit must match the builder layout.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Shadows Sub ResetGrammar(<System.Runtime.InteropServices.[In]()> ByVal NewLanguage As UInt16)
	
	''' <summary>
	''' The rule is named by pszRuleName and dwRuleId together. fCreateIfNotExist is a Win32-style
	''' BOOL carried in an Int32, where 0 means false and any nonzero value, such as 1 or -1, means
	''' true. phInitialState receives an opaque native handle that the managed side never
	''' dereferences; it is passed back to ClearRule, CreateNewState, the transition methods and
	''' AddResource on the same grammar.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Shadows Sub GetRule(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszRuleName As String, <System.Runtime.InteropServices.[In]()> ByVal dwRuleId As UInt32, <System.Runtime.InteropServices.[In]()> ByVal dwAttributes As UInt32, <System.Runtime.InteropServices.[In]()> ByVal fCreateIfNotExist As Int32, <System.Runtime.InteropServices.Out()> ByRef phInitialState As IntPtr)
	
	''' <summary>
	''' hState is one of the opaque handles obtained from GetRule and is passed by value.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Shadows Sub ClearRule(ByVal hState As IntPtr)
	
	''' <summary>
	''' phState is ByRef without an Out attribute, so the caller's IntPtr is sent in and the native
	''' handle is written back into it. A chain is built by taking the initial state from GetRule,
	''' creating further states here, and linking pairs of states with AddWordTransition or
	''' AddRuleTransition.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Shadows Sub CreateNewState(ByVal hState As IntPtr, ByRef phState As IntPtr)
	
	''' <summary>
	''' hFromState and hToState are handles from GetRule or CreateNewState. For example, linking the
	''' initial state to a new state with psz set to a single word makes that word one step of the
	''' rule. Both strings are sent as UTF-16 pointers, Weight is a 32-bit float, and pPropInfo is
	''' passed as the address of the caller's structure, so its fields must be set before the call.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Shadows Sub AddWordTransition(ByVal hFromState As IntPtr, ByVal hToState As IntPtr, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal psz As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszSeparators As String, ByVal eWordType As SPGRAMMARWORDTYPE, ByVal Weight As Single, <System.Runtime.InteropServices.ComAliasName("SpeechLib.SPPROPERTYINFO")> ByRef pPropInfo As SPPROPERTYINFO)
	
	''' <summary>
	''' hRule is a rule handle of the same opaque IntPtr kind that GetRule returns, so a transition
	''' can step into another rule instead of matching a word. Weight and pPropInfo are marshaled in
	''' the same way as in AddWordTransition.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Shadows Sub AddRuleTransition(ByVal hFromState As IntPtr, ByVal hToState As IntPtr, ByVal hRule As IntPtr, ByVal Weight As Single, <System.Runtime.InteropServices.ComAliasName("SpeechLib.SPPROPERTYINFO")> ByRef pPropInfo As SPPROPERTYINFO)
	
	''' <summary>
	''' A name and value pair of UTF-16 strings is attached to the rule identified by hRuleState.
	''' Both strings are only borrowed for the duration of the call.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Shadows Sub AddResource(<System.Runtime.InteropServices.[In]()> ByVal hRuleState As IntPtr, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszResourceName As String, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszResourceValue As String)
	
	''' <summary>
	''' Commit sits in the last repeated base slot. dwReserved is forwarded unchanged as a UInt32.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Shadows Sub Commit(ByVal dwReserved As UInt32)
	
	''' <summary>
	''' This is the first slot that belongs to the grammar itself. The 64-bit identifier comes back
	''' through an Out UInt64 that the caller receives by reference.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetGrammarId(<System.Runtime.InteropServices.Out()> ByRef pullGrammarId As UInt64)
	
	''' <summary>
	''' The returned context arrives as a runtime-callable wrapper whose native reference is
	''' released when the wrapper is collected or explicitly released.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetRecoContext(<System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.[Interface])> ByRef ppRecoCtxt As ISpRecoContext)
	
	''' <summary>
	''' The file path is sent as a UTF-16 string. Options is passed as the underlying value of the
	''' load-options enum.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub LoadCmdFromFile(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszFileName As String, <System.Runtime.InteropServices.[In]()> ByVal Options As SPLOADOPTIONS)
	
	''' <summary>
	''' rcid is ByRef with In, so the native side receives the address of the caller's Guid rather
	''' than a copy inside the argument list. pszGrammarName and Options are forwarded as in the
	''' other load methods.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub LoadCmdFromObject(<System.Runtime.InteropServices.[In]()> ByRef rcid As System.Guid, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszGrammarName As String, <System.Runtime.InteropServices.[In]()> ByVal Options As SPLOADOPTIONS)
	
	''' <summary>
	''' hModule is an opaque module handle passed as an IntPtr. The resource name and type travel as
	''' UTF-16 strings, and wLanguage is a 16-bit language identifier.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub LoadCmdFromResource(<System.Runtime.InteropServices.[In]()> ByVal hModule As IntPtr, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszResourceName As String, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszResourceType As String, <System.Runtime.InteropServices.[In]()> ByVal wLanguage As UInt16, <System.Runtime.InteropServices.[In]()> ByVal Options As SPLOADOPTIONS)
	
	''' <summary>
	''' The binary grammar structure is passed by address, so whatever the structure points to must
	''' stay valid for the whole call.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub LoadCmdFromMemory(<System.Runtime.InteropServices.[In]()> ByRef pGrammar As SPBINARYGRAMMAR, <System.Runtime.InteropServices.[In]()> ByVal Options As SPLOADOPTIONS)
	
	''' <summary>
	''' pvDataPrarm is a raw pointer and cbDataSize is its byte size, and neither is checked on the
	''' managed side. The buffer must be unmanaged or pinned memory that stays valid until the call
	''' returns, and the size must not exceed it.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub LoadCmdFromProprietaryGrammar(<System.Runtime.InteropServices.[In]()> ByRef rguidParam As System.Guid, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszStringParam As String, <System.Runtime.InteropServices.[In]()> ByVal pvDataPrarm As IntPtr, <System.Runtime.InteropServices.[In]()> ByVal cbDataSize As UInt32, <System.Runtime.InteropServices.[In]()> ByVal Options As SPLOADOPTIONS)
	
	''' <summary>
	''' The rule is chosen by pszName. pReserved is forwarded as a raw pointer, and NewState is sent
	''' as the underlying value of the rule-state enum.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetRuleState(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszName As String, ByVal pReserved As IntPtr, <System.Runtime.InteropServices.[In]()> ByVal NewState As SPRULESTATE)
	
	''' <summary>
	''' This overload addresses the rule by its numeric id instead of its name.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetRuleIdState(<System.Runtime.InteropServices.[In]()> ByVal ulRuleId As UInt32, <System.Runtime.InteropServices.[In]()> ByVal NewState As SPRULESTATE)
	
	''' <summary>
	''' The topic name is sent as a UTF-16 string, together with the load options.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub LoadDictation(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszTopicName As String, <System.Runtime.InteropServices.[In]()> ByVal Options As SPLOADOPTIONS)
	
	''' <summary>
	''' UnloadDictation takes no arguments, and a failure surfaces only as a thrown COMException.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub UnloadDictation()
	
	''' <summary>
	''' The dictation rule state is sent as the underlying value of the rule-state enum.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetDictationState(<System.Runtime.InteropServices.[In]()> ByVal NewState As SPRULESTATE)
	
	''' <summary>
	''' pText is ByRef to a single UInt16, so the native side receives the address of that value,
	''' together with cchText and the address of the caller's selection-info structure.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetWordSequenceData(<System.Runtime.InteropServices.[In]()> ByRef pText As UInt16, <System.Runtime.InteropServices.[In]()> ByVal cchText As UInt32, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.ComAliasName("SpeechLib.SPTEXTSELECTIONINFO")> ByRef pInfo As SPTEXTSELECTIONINFO)
	
	''' <summary>
	''' Only the address of the caller's selection-info structure is sent.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetTextSelection(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.ComAliasName("SpeechLib.SPTEXTSELECTIONINFO")> ByRef pInfo As SPTEXTSELECTIONINFO)
	
	''' <summary>
	''' The word goes in as a UTF-16 string, and the verdict comes back as an enum value written
	''' into the caller's variable.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub IsPronounceable(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszWord As String, <System.Runtime.InteropServices.Out()> ByRef pWordPronounceable As SPWORDPRONOUNCEABLE)
	
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetGrammarState(<System.Runtime.InteropServices.[In]()> ByVal eGrammarState As SPGRAMMARSTATE)
	
	''' <summary>
	''' pStream is handed to the native side as an interface pointer. ppszCoMemErrorText is an Out
	''' LPWStr, so when native text comes back the marshaler converts it to a managed String and
	''' frees the native buffer with CoTaskMemFree.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SaveCmd(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.[Interface])> ByVal pStream As IStream, <System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr), System.Runtime.InteropServices.Out()> ByRef ppszCoMemErrorText As String)
	
	''' <summary>
	''' GetGrammarState is the last grammar slot, and it pairs with SetGrammarState above. The state
	''' comes back as the underlying value of the grammar-state enum.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetGrammarState(<System.Runtime.InteropServices.Out()> ByRef peGrammarState As SPGRAMMARSTATE)
	
End Interface
''' <summary>
''' This interface has no Inherits, so GetRules occupies slot 3 and its later members follow in
''' declared order. The interface id in the Guid is what the runtime requests when a grammar wrapper
''' is cast to this type. This succeeds only if the native grammar object exposes this interface.
''' </summary>
<System.Runtime.InteropServices.ComImport(),  _
 System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted),  _
 System.Runtime.InteropServices.ComConversionLoss(),  _
 System.Runtime.InteropServices.Guid("4B37BC9E-9ED6-44A3-93D3-18F022B79EC3"),  _
 System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown),  _
 System.Runtime.InteropServices.ComVisible(True)>  _
Public Interface ISpRecoGrammar2
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetRules(<System.Runtime.InteropServices.Out()> ByVal ppCoMemRules As IntPtr, <System.Runtime.InteropServices.Out()> ByRef puNumRules As UInt32)
	
	''' <summary>
	''' This extends LoadCmdFromFile with two further UTF-16 strings that are passed after the
	''' options value.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub LoadCmdFromFile2(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszFileName As String, <System.Runtime.InteropServices.[In]()> ByVal Options As SPLOADOPTIONS, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszSharingUri As String, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszBaseUri As String)
	
	''' <summary>
	''' The binary grammar structure is passed by address, and it is followed by the same two extra
	''' strings as LoadCmdFromFile2.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub LoadCmdFromMemory2(<System.Runtime.InteropServices.[In]()> ByRef pGrammar As SPBINARYGRAMMAR, <System.Runtime.InteropServices.[In]()> ByVal Options As SPLOADOPTIONS, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszSharingUri As String, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszBaseUri As String)
	
	''' <summary>
	''' The rule is identified by name and id together. nRulePriority is a signed Int32, so negative
	''' values can be sent as well as positive ones.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetRulePriority(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszRuleName As String, <System.Runtime.InteropServices.[In]()> ByVal ulRuleId As UInt32, <System.Runtime.InteropServices.[In]()> ByVal nRulePriority As Int32)
	
	''' <summary>
	''' The weight is a 32-bit float sent by value. The rule is addressed in the same way as in
	''' SetRulePriority.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetRuleWeight(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszRuleName As String, <System.Runtime.InteropServices.[In]()> ByVal ulRuleId As UInt32, <System.Runtime.InteropServices.[In]()> ByVal flWeight As Single)
	
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetDictationWeight(<System.Runtime.InteropServices.[In]()> ByVal flWeight As Single)
	
	''' <summary>
	''' If a managed object is passed, the runtime exposes it to the native side through a
	''' COM-callable wrapper, so it must implement the loader interface as declared.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetGrammarLoader(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.[Interface])> ByVal pLoader As ISpeechResourceLoader)
	
	''' <summary>
	''' The security manager is handed over as an interface pointer. A managed implementation
	''' reaches the native side through a COM-callable wrapper.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetSMLSecurityManager(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.[Interface])> ByVal pSMLSecurityManager As IInternetSecurityManager)
	
End Interface
''' <summary>
''' The result type inherits the phrase interface, and its phrase members are declared again here
''' with Shadows because the runtime does not lay out base interface slots for an imported derived
''' interface. Counted from slot 3, GetPhrase through Discard fill slots 3 to 6, and GetResultTimes
''' lands on slot 7.
''' </summary>
<System.Runtime.InteropServices.ComImport(),  _
 System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown),  _
 System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted),  _
 System.Runtime.InteropServices.Guid("20B053BE-E235-43CD-9A2A-8D17A48B7842"),  _
 System.Runtime.InteropServices.ComConversionLoss(),  _
 System.Runtime.InteropServices.ComVisible(True)>  _
Public Interface ISpRecoResult
	Inherits ISpPhrase
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Shadows Sub GetPhrase(<System.Runtime.InteropServices.Out()> ByVal ppCoMemPhrase As IntPtr)
	
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Shadows Sub GetSerializedPhrase(<System.Runtime.InteropServices.Out()> ByVal ppCoMemPhrase As IntPtr)
	
	''' <summary>
	''' ulStart and ulCount pick a run of phrase elements. fUseTextReplacements is a BOOL in an
	''' Int32, where 0 is false and nonzero is true. The text returns as a managed String after the
	''' marshaler frees the native buffer, and pbDisplayAttributes receives a single byte.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Shadows Sub GetText(<System.Runtime.InteropServices.[In]()> ByVal ulStart As UInt32, <System.Runtime.InteropServices.[In]()> ByVal ulCount As UInt32, <System.Runtime.InteropServices.[In]()> ByVal fUseTextReplacements As Int32, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr), System.Runtime.InteropServices.Out()> ByRef ppszCoMemText As String, <System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.Out()> ByRef pbDisplayAttributes As Byte)
	
	''' <summary>
	''' dwValueTypes is a bit set sent as a raw UInt32, which lets several kinds of value be named
	''' in one call.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Shadows Sub Discard(<System.Runtime.InteropServices.[In]()> ByVal dwValueTypes As UInt32)
	
	''' <summary>
	''' This is the first slot that belongs to the result itself. The timing structure is written
	''' into the caller's variable.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetResultTimes(<System.Runtime.InteropServices.Out()> ByRef pTimes As SPRECORESULTTIMES)
	
	''' <summary>
	''' ulStartElement and cElements select the element range. ulRequestCount is how many alternates
	''' are asked for, and pcPhrasesReturned reports how many came back.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetAlternates(<System.Runtime.InteropServices.[In]()> ByVal ulStartElement As UInt32, <System.Runtime.InteropServices.[In]()> ByVal cElements As UInt32, <System.Runtime.InteropServices.[In]()> ByVal ulRequestCount As UInt32, <System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.[Interface])> ByRef ppPhrases As ISpPhraseAlt, <System.Runtime.InteropServices.Out()> ByRef pcPhrasesReturned As UInt32)
	
	''' <summary>
	''' The element range is chosen as in GetAlternates. The audio stream returns as a
	''' runtime-callable wrapper.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetAudio(<System.Runtime.InteropServices.[In]()> ByVal ulStartElement As UInt32, <System.Runtime.InteropServices.[In]()> ByVal cElements As UInt32, <System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.[Interface])> ByRef ppStream As ISpStreamFormat)
	
	''' <summary>
	''' The element range and the flags are sent as raw UInt32 values. The native side reports a
	''' stream number back through pulStreamNumber.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SpeakAudio(<System.Runtime.InteropServices.[In]()> ByVal ulStartElement As UInt32, <System.Runtime.InteropServices.[In]()> ByVal cElements As UInt32, <System.Runtime.InteropServices.[In]()> ByVal dwFlags As UInt32, <System.Runtime.InteropServices.Out()> ByRef pulStreamNumber As UInt32)
	
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub Serialize(<System.Runtime.InteropServices.Out()> ByVal ppCoMemSerializedResult As IntPtr)
	
	''' <summary>
	''' Both arguments are ByRef with In, so the native side reads the caller's Guid and wave-format
	''' structure by address, and neither is written back.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub ScaleAudio(<System.Runtime.InteropServices.[In]()> ByRef pAudioFormatId As System.Guid, <System.Runtime.InteropServices.[In]()> ByRef pWaveFormatEx As WaveFormatEx)
	
	''' <summary>
	''' This hands back the context that produced the result, which is the same kind of object that
	''' ISpRecognizer.CreateRecoContext creates.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetRecoContext(<System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.[Interface])> ByRef ppRecoContext As ISpRecoContext)
	
End Interface
''' <summary>
''' The recognizer inherits the properties interface and repeats its property accessors first, with
''' Shadows on the numeric pair, so the native slot order is kept. Counting from slot 3,
''' SetPropertyNum is slot 3, SetRecognizer slot 7, CreateRecoContext slot 12, and
''' EmulateRecognition is last at slot 22.
''' </summary>
<System.Runtime.InteropServices.ComImport(),  _
 System.Runtime.InteropServices.ComConversionLoss(),  _
 System.Runtime.InteropServices.Guid("C2B5F241-DAA0-4507-9E16-5A1EAA2B7A5C"),  _
 System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted),  _
 System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown),  _
 System.Runtime.InteropServices.ComVisible(True)>  _
Public Interface ISpRecognizer
	Inherits ISpProperties
	
	''' <summary>
	''' The property is named by a UTF-16 string, and lValue is sent as a signed 32-bit value.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Shadows Sub SetPropertyNum(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pName As String, <System.Runtime.InteropServices.[In]()> ByVal lValue As Int32)
	
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Shadows Sub GetPropertyNum(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pName As String, <System.Runtime.InteropServices.Out()> ByRef plValue As Int32)
	
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetPropertyString(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pName As String, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pValue As String)
	
	''' <summary>
	''' The value returns as an Out LPWStr. The marshaler copies it into a managed String and frees
	''' the native buffer with CoTaskMemFree.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetPropertyString(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pName As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr), System.Runtime.InteropServices.Out()> ByRef ppCoMemValue As String)
	
	''' <summary>
	''' The token that selects the recognition engine is sent as an interface pointer.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetRecognizer(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.[Interface])> ByVal pRecognizer As ISpObjectToken)
	
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetRecognizer(<System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.[Interface])> ByRef ppRecognizer As ISpObjectToken)
	
	''' <summary>
	''' pUnkInput is marshaled as a bare IUnknown, so any COM object, or a managed object exposed
	''' through a COM-callable wrapper, can be passed. fAllowFormatChanges is a BOOL in an Int32.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetInput(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)> ByVal pUnkInput As Object, <System.Runtime.InteropServices.[In]()> ByVal fAllowFormatChanges As Int32)
	
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetInputObjectToken(<System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.[Interface])> ByRef ppToken As ISpObjectToken)
	
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetInputStream(<System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.[Interface])> ByRef ppStream As ISpStreamFormat)
	
	''' <summary>
	''' Each call yields a new context wrapper, and contexts are the path by which grammars and
	''' results are reached from the recognizer.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub CreateRecoContext(<System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.[Interface])> ByRef ppNewCtxt As ISpRecoContext)
	
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetRecoProfile(<System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.[Interface])> ByRef ppToken As ISpObjectToken)
	
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetRecoProfile(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.[Interface])> ByVal pToken As ISpObjectToken)
	
	''' <summary>
	''' IsSharedInstance takes no arguments and returns nothing. A failing HRESULT is thrown as a
	''' COMException, and any success code is discarded by the wrapper.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub IsSharedInstance()
	
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetRecoState(<System.Runtime.InteropServices.Out()> ByRef pState As SPRECOSTATE)
	
	''' <summary>
	''' The new state is sent as the underlying value of the recognition-state enum, and it is read
	''' back through GetRecoState.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub SetRecoState(<System.Runtime.InteropServices.[In]()> ByVal NewState As SPRECOSTATE)
	
	''' <summary>
	''' The status structure is written into the caller's variable.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetStatus(<System.Runtime.InteropServices.Out()> ByRef pStatus As SPRECOGNIZERSTATUS)
	
	''' <summary>
	''' WaveFormatType selects which stream's format is asked for. The format id comes back through
	''' the Out Guid.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub GetFormat(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.ComAliasName("SpeechLib.SPSTREAMFORMATTYPE")> ByVal WaveFormatType As SPSTREAMFORMATTYPE, <System.Runtime.InteropServices.Out()> ByRef pFormatId As System.Guid, <System.Runtime.InteropServices.Out()> ByVal ppCoMemWFEX As IntPtr)
	
	''' <summary>
	''' The extra data is a raw pointer and a byte count that are forwarded unchecked, so the memory
	''' must stay valid for the call. pfSupported comes back as a BOOL, where 0 means not supported
	''' and nonzero means supported.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub IsUISupported(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszTypeOfUI As String, <System.Runtime.InteropServices.[In]()> ByVal pvExtraData As IntPtr, <System.Runtime.InteropServices.[In]()> ByVal cbExtraData As UInt32, <System.Runtime.InteropServices.Out()> ByRef pfSupported As Int32)
	
	''' <summary>
	''' hWndParent is passed by address as a remotable handle structure. The title, the UI type and
	''' the raw extra-data buffer are forwarded in the same way as in IsUISupported.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub DisplayUI(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.ComAliasName("SpeechLib.wireHWND")> ByRef hWndParent As _RemotableHandle, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszTitle As String, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszTypeOfUI As String, <System.Runtime.InteropServices.[In]()> ByVal pvExtraData As IntPtr, <System.Runtime.InteropServices.[In]()> ByVal cbExtraData As UInt32)
	
	''' <summary>
	''' Because ISpRecoResult inherits ISpPhrase in this file, a result wrapper can be passed
	''' straight in, and the marshaler hands the native side that object's phrase interface.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)>  _
	Sub EmulateRecognition(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.[Interface])> ByVal pPhrase As ISpPhrase)
	
End Interface
End Namespace
