Namespace SpeechLib

    ''' <summary>
    ''' The CoMem outputs returned here are owned by the caller. For GetText, the marshaller frees
    ''' the text after copying it. GetText reads ulCount elements starting at element ulStart.
    ''' fUseTextReplacements has a native default of 1 that does not carry over, so it must be
    ''' passed explicitly. pbDisplayAttributes is optional and receives the display attributes.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), System.Runtime.InteropServices.Guid("1A5C0354-B621-4B5A-8791-D306ED379E53"), System.Runtime.InteropServices.ComVisible(True), System.Runtime.InteropServices.ComConversionLoss()> _
    Public Interface ISpPhrase
        ''' <summary>
        ''' HRESULT GetPhrase (  SPPHRASE ** ppCoMemPhrase);
        ''' </summary>
        ''' <param name="ppCoMemPhrase"></param>
        ''' <remarks></remarks>
        <System.Runtime.InteropServices.ComVisible(True)> _
Sub GetPhrase(<System.Runtime.InteropServices.Out()> ByVal ppCoMemPhrase As IntPtr)
        ''' <summary>
        ''' HRESULT GetSerializedPhrase (  SPSERIALIZEDPHRASE ** ppCoMemPhrase);
        ''' </summary>
        ''' <param name="ppCoMemPhrase"></param>
        ''' <remarks></remarks>
        <System.Runtime.InteropServices.ComVisible(True)> _
Sub GetSerializedPhrase(<System.Runtime.InteropServices.[Out]()> ByVal ppCoMemPhrase As IntPtr)
        ''' <summary>
        ''' HRESULT GetText (  ULONG ulStart,  ULONG ulCount,  /*[in, defaultvalue(1)]*/  BOOL fUseTextReplacements,  WCHAR ** ppszCoMemText,  /*[out, optional]*/  BYTE * pbDisplayAttributes);
        ''' </summary>
        ''' <param name="ulStart"></param>
        ''' <param name="ulCount"></param>
        ''' <param name="fUseTextReplacements"></param>
        ''' <param name="ppszCoMemText"></param>
        ''' <param name="pbDisplayAttributes"></param>
        ''' <remarks></remarks>
        <System.Runtime.InteropServices.ComVisible(True)> _
        Sub GetText(<System.Runtime.InteropServices.[In]()> ByVal ulStart As UInt32, <System.Runtime.InteropServices.[In]()> ByVal ulCount As UInt32, <System.Runtime.InteropServices.[In]()> ByVal fUseTextReplacements As [Int32], <System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByRef ppszCoMemText As [String], <System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.Out()> ByRef pbDisplayAttributes As [Byte])
        ''' <summary>
        ''' HRESULT Discard (  DWORD dwValueTypes);
        ''' </summary>
        ''' <param name="dwValueTypes"></param>
        ''' <remarks></remarks>
        <System.Runtime.InteropServices.ComVisible(True)> _
    Sub Discard(<System.Runtime.InteropServices.[In]()> ByVal dwValueTypes As UInt32)
    End Interface

    ''' <summary>
    ''' The four ISpPhrase methods are declared again because their vtable slots are not inherited,
    ''' and they must keep ISpPhrase's order ahead of GetAltInfo and Commit. GetAltInfo tells which
    ''' run of parent elements this alternate replaces. For example, a start of 2 with 3 elements in
    ''' the parent and 1 in the alternate means parent elements 2 to 4 give way to one element.
    ''' Commit writes this alternate into the parent phrase.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), System.Runtime.InteropServices.Guid("8FCEBC98-4E49-4067-9C6C-D86A0E092E3D"), System.Runtime.InteropServices.ComVisible(True)> _
    Public Interface ISpPhraseAlt
        Inherits ISpPhrase
        ''' <summary>
        ''' HRESULT GetPhrase (  SPPHRASE ** ppCoMemPhrase);
        ''' </summary>
        ''' <param name="ppCoMemPhrase"></param>
        ''' <remarks></remarks>
        <System.Runtime.InteropServices.ComVisible(True)> _
Sub GetPhrase(<System.Runtime.InteropServices.[Out]()> ByVal ppCoMemPhrase As IntPtr)
        ''' <summary>
        ''' HRESULT GetSerializedPhrase (  SPSERIALIZEDPHRASE ** ppCoMemPhrase);
        ''' </summary>
        ''' <param name="ppCoMemPhrase"></param>
        ''' <remarks></remarks>
        <System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetSerializedPhrase(<System.Runtime.InteropServices.[Out]()> ByVal ppCoMemPhrase As IntPtr)
        ''' <summary>
        ''' HRESULT GetText (  ULONG ulStart,  ULONG ulCount,  /*[in, defaultvalue(1)]*/  BOOL fUseTextReplacements,  WCHAR ** ppszCoMemText,  /*[out, optional]*/  BYTE * pbDisplayAttributes);
        ''' </summary>
        ''' <param name="ulStart"></param>
        ''' <param name="ulCount"></param>
        ''' <param name="fUseTextReplacements"></param>
        ''' <param name="ppszCoMemText"></param>
        ''' <param name="pbDisplayAttributes"></param>
        ''' <remarks></remarks>
        <System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetText(<System.Runtime.InteropServices.[In]()> ByVal ulStart As UInt32, <System.Runtime.InteropServices.[In]()> ByVal ulCount As UInt32, <System.Runtime.InteropServices.[In]()> ByVal fUseTextReplacements As [Int32], <System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByRef ppszCoMemText As [String], <System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.Out()> ByRef pbDisplayAttributes As [Byte])
        ''' <summary>
        ''' HRESULT Discard (  DWORD dwValueTypes);
        ''' </summary>
        ''' <param name="dwValueTypes"></param>
        ''' <remarks></remarks>
        <System.Runtime.InteropServices.ComVisible(True)> _
        Sub Discard(<System.Runtime.InteropServices.[In]()> ByVal dwValueTypes As UInt32)
        ''' <summary>
        ''' HRESULT GetAltInfo (  ISpPhrase ** ppParent,  ULONG * pulStartElementInParent,  ULONG * pcElementsInParent,  ULONG * pcElementsInAlt);
        ''' </summary>
        ''' <param name="ppParent"></param>
        ''' <param name="pulStartElementInParent"></param>
        ''' <param name="pcElementsInParent"></param>
        ''' <param name="pcElementsInAlt"></param>
        ''' <remarks></remarks>
        <System.Runtime.InteropServices.ComVisible(True)> _
        Sub GetAltInfo(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppParent As ISpPhrase, ByRef pulStartElementInParent As UInt32, ByRef pcElementsInParent As UInt32, ByRef pcElementsInAlt As UInt32)
        ''' <summary>
        ''' HRESULT Commit ();
        ''' </summary>
        ''' <remarks></remarks>
        <System.Runtime.InteropServices.ComVisible(True)> _
        Sub Commit()
    End Interface

End Namespace
