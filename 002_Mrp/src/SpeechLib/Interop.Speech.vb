' Declares managed views of COM interfaces that describe a recognized phrase, so .NET code can
' call an existing speech component through runtime callable wrappers; nothing here is implemented
' in managed code. ISpeechPhraseInfo is the entry point, and its properties hand out the rule,
' property, element and replacement objects. The rule and property interfaces link to parents and
' to child collections, forming trees. The collection interfaces share one pattern: Count, a
' default Item and a COM enumerator. A phrase can be serialized with SaveToMemory and rebuilt
' through ISpeechPhraseInfoBuilder.
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Namespace SpeechLib

''' <summary>
''' ComImport with this Guid binds the interface to an existing COM interface identity. Members must
''' keep their declared order and DispIds, because the COM side resolves calls by slot and by
''' dispatch id, and reordering or renumbering would invoke the wrong member.
''' </summary>
<ComImport(), Guid("961559CF-4E67-4662-8BF0-D93F1FCD61B3"), TypeLibType(4160S), ComVisible(True)> _
Public Interface ISpeechPhraseInfo
  <DispId(1), ComVisible(True)> ReadOnly Property LanguageId() As Integer
  ''' <summary>
  ''' UnmanagedType.Struct on an Object return marshals a VARIANT, so callers receive a boxed value
  ''' whose runtime type depends on what the COM object stores and must test or convert it before
  ''' use.
  ''' </summary>
  <DispId(2), ComVisible(True)> ReadOnly Property GrammarId() As <MarshalAs(UnmanagedType.Struct)> Object
  <DispId(3), ComVisible(True)> ReadOnly Property StartTime() As <MarshalAs(UnmanagedType.Struct)> Object
  <DispId(4), ComVisible(True)> ReadOnly Property AudioStreamPosition() As <MarshalAs(UnmanagedType.Struct)> Object
  <DispId(5), ComVisible(True)> ReadOnly Property AudioSizeBytes() As Integer
  <DispId(6), ComVisible(True)> ReadOnly Property RetainedSizeBytes() As Integer
  <DispId(7), ComVisible(True)> ReadOnly Property AudioSizeTime() As Integer
  <DispId(8), ComVisible(True)> ReadOnly Property Rule() As <MarshalAs(UnmanagedType.Interface)> ISpeechPhraseRule
  <DispId(9), ComVisible(True)> ReadOnly Property Properties() As <MarshalAs(UnmanagedType.Interface)> ISpeechPhraseProperties
  <DispId(10), ComVisible(True)> ReadOnly Property Elements() As <MarshalAs(UnmanagedType.Interface)> ISpeechPhraseElements
  <DispId(11), ComVisible(True)> ReadOnly Property Replacements() As <MarshalAs(UnmanagedType.Interface)> ISpeechPhraseReplacements
  <DispId(12), ComVisible(True)> ReadOnly Property EngineId() As <MarshalAs(UnmanagedType.BStr)> String
  <DispId(13), ComVisible(True)> ReadOnly Property EnginePrivateData() As <MarshalAs(UnmanagedType.Struct)> Object
  <MethodImpl(MethodImplOptions.InternalCall), DispId(14), ComVisible(True)> _
  Function SaveToMemory() As <MarshalAs(UnmanagedType.Struct)> Object
  ''' <summary>
  ''' Called with no arguments, GetText behaves as GetText(0, -1, True). VB bakes optional defaults
  ''' into each call site at compile time, so changing them here only affects code recompiled
  ''' against this interface.
  ''' </summary>
  <MethodImpl(MethodImplOptions.InternalCall), DispId(15), ComVisible(True)> _
  Function GetText(<[In]()> Optional ByVal StartElement As Integer = 0, <[In]()> Optional ByVal Elements As Integer = -1, <[In]()> Optional ByVal UseReplacements As Boolean = True) As <MarshalAs(UnmanagedType.BStr)> String
  ''' <summary>
  ''' Takes the same three parameters, with the same defaults, as GetText.
  ''' </summary>
  <MethodImpl(MethodImplOptions.InternalCall), DispId(16), ComVisible(True)> _
  Function GetDisplayAttributes(<[In]()> Optional ByVal StartElement As Integer = 0, <[In]()> Optional ByVal Elements As Integer = -1, <[In]()> Optional ByVal UseReplacements As Boolean = True) As SpeechDisplayAttributes
End Interface

<ComImport(), TypeLibType(4160S), Guid("3B151836-DF3A-4E0A-846C-D2ADC9334333"), ComVisible(True)> _
Public Interface ISpeechPhraseInfoBuilder
  ''' <summary>
  ''' PhraseInMemory is a VARIANT passed by reference, the same marshaled shape that SaveToMemory
  ''' returns, and the phrase comes back as an ISpeechPhraseInfo wrapper.
  ''' </summary>
  <MethodImpl(MethodImplOptions.InternalCall), DispId(1), ComVisible(True)> _
  Function RestorePhraseFromMemory(<[In](), MarshalAs(UnmanagedType.Struct)> ByRef PhraseInMemory As Object) As <MarshalAs(UnmanagedType.Interface)> ISpeechPhraseInfo
End Interface

''' <summary>
''' DefaultMember("Item") together with DispId(0) on Item makes Item the default member, so VB
''' callers can write props(i) instead of props.Item(i).
''' </summary>
<ComImport(), Guid("08166B47-102E-4B23-A599-BDB98DBFD1F4"), TypeLibType(4160S), DefaultMember("Item"), ComVisible(True)> _
Public Interface ISpeechPhraseProperties
  Inherits IEnumerable
  <DispId(1), ComVisible(True)> ReadOnly Property Count() As Integer
  <MethodImpl(MethodImplOptions.InternalCall), DispId(0), ComVisible(True)> _
  Function Item(<[In]()> ByVal Index As Integer) As <MarshalAs(UnmanagedType.Interface)> ISpeechPhraseProperty
  ''' <summary>
  ''' DispId(-4) is the standard dispatch id for a COM enumerator. The custom marshaler wraps the
  ''' returned IEnumVARIANT as an IEnumerator so For Each works over the collection. Shadows is
  ''' needed because this declaration hides the inherited IEnumerable.GetEnumerator with one that
  ''' carries the marshaling attribute.
  ''' </summary>
  <MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(1S), DispId(-4), ComVisible(True)> _
  Shadows Function GetEnumerator() As <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> IEnumerator
End Interface

<ComImport(), TypeLibType(4160S), Guid("CE563D48-961E-4732-A2E1-378A42B430BE"), ComVisible(True)> _
Public Interface ISpeechPhraseProperty
  <DispId(1), ComVisible(True)> ReadOnly Property Name() As <MarshalAs(UnmanagedType.BStr)> String
  <DispId(2), ComVisible(True)> ReadOnly Property Id() As Integer
  <DispId(3), ComVisible(True)> ReadOnly Property Value() As <MarshalAs(UnmanagedType.Struct)> Object
  <DispId(4), ComVisible(True)> ReadOnly Property FirstElement() As Integer
  <DispId(5), ComVisible(True)> ReadOnly Property NumberOfElements() As Integer
  <DispId(6), ComVisible(True)> ReadOnly Property EngineConfidence() As Single
  <DispId(7), ComVisible(True)> ReadOnly Property Confidence() As SpeechEngineConfidence
  ''' <summary>
  ''' Parent and Children link each property into a tree. Children returns the collection type, so
  ''' walking down alternates between ISpeechPhraseProperties and ISpeechPhraseProperty.
  ''' </summary>
  <DispId(8), ComVisible(True)> ReadOnly Property Parent() As <MarshalAs(UnmanagedType.Interface)> ISpeechPhraseProperty
  <DispId(9), ComVisible(True)> ReadOnly Property Children() As <MarshalAs(UnmanagedType.Interface)> ISpeechPhraseProperties
End Interface

''' <summary>
''' Each replacement carries its own display attributes and text, along with a FirstElement and
''' NumberOfElements pair of integers.
''' </summary>
<ComImport(), TypeLibType(4160S), Guid("2890A410-53A7-4FB5-94EC-06D4998E3D02"), ComVisible(True)> _
Public Interface ISpeechPhraseReplacement
  <DispId(1), ComVisible(True)> ReadOnly Property DisplayAttributes() As SpeechDisplayAttributes
  <DispId(2), ComVisible(True)> ReadOnly Property Text() As <MarshalAs(UnmanagedType.BStr)> String
  <DispId(3), ComVisible(True)> ReadOnly Property FirstElement() As Integer
  <DispId(4), ComVisible(True)> ReadOnly Property NumberOfElements() As Integer
End Interface

''' <summary>
''' Follows the same collection pattern as ISpeechPhraseProperties, here yielding
''' ISpeechPhraseReplacement items from both Item and the enumerator.
''' </summary>
<ComImport(), TypeLibType(4160S), DefaultMember("Item"), Guid("38BC662F-2257-4525-959E-2069D2596C05"), ComVisible(True)> _
Public Interface ISpeechPhraseReplacements
  Inherits IEnumerable
  <DispId(1), ComVisible(True)> ReadOnly Property Count() As Integer
  <MethodImpl(MethodImplOptions.InternalCall), DispId(0), ComVisible(True)> _
  Function Item(<[In]()> ByVal Index As Integer) As <MarshalAs(UnmanagedType.Interface)> ISpeechPhraseReplacement
  <MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(1S), DispId(-4), ComVisible(True)> _
  Shadows Function GetEnumerator() As <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> IEnumerator
End Interface

''' <summary>
''' Rules mirror properties: Parent points up one level and Children returns an ISpeechPhraseRules
''' collection, so the rule hierarchy is walked by alternating between the two interfaces.
''' </summary>
<ComImport(), Guid("A7BFE112-A4A0-48D9-B602-C313843F6964"), TypeLibType(4160S), ComVisible(True)> _
Public Interface ISpeechPhraseRule
  <DispId(1), ComVisible(True)> ReadOnly Property Name() As <MarshalAs(UnmanagedType.BStr)> String
  <DispId(2), ComVisible(True)> ReadOnly Property Id() As Integer
  <DispId(3), ComVisible(True)> ReadOnly Property FirstElement() As Integer
  <DispId(4), ComVisible(True)> ReadOnly Property NumberOfElements() As Integer
  <DispId(5), ComVisible(True)> ReadOnly Property Parent() As <MarshalAs(UnmanagedType.Interface)> ISpeechPhraseRule
  <DispId(6), ComVisible(True)> ReadOnly Property Children() As <MarshalAs(UnmanagedType.Interface)> ISpeechPhraseRules
  <DispId(7), ComVisible(True)> ReadOnly Property Confidence() As SpeechEngineConfidence
  <DispId(8), ComVisible(True)> ReadOnly Property EngineConfidence() As Single
End Interface

''' <summary>
''' Collection of ISpeechPhraseRule items reached through ISpeechPhraseRule.Children, using the same
''' Count, Item and enumerator pattern as the other collections.
''' </summary>
<ComImport(), TypeLibType(4160S), Guid("9047D593-01DD-4B72-81A3-E4A0CA69F407"), DefaultMember("Item"), ComVisible(True)> _
Public Interface ISpeechPhraseRules
  Inherits IEnumerable
  <DispId(1), ComVisible(True)> ReadOnly Property Count() As Integer
  <MethodImpl(MethodImplOptions.InternalCall), DispId(0), ComVisible(True)> _
  Function Item(<[In]()> ByVal Index As Integer) As <MarshalAs(UnmanagedType.Interface)> ISpeechPhraseRule
  ''' <summary>
  ''' The enumerator's Current is typed Object, so For Each loop variables need a cast to
  ''' ISpeechPhraseRule under Option Strict.
  ''' </summary>
  <MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(1S), DispId(-4), ComVisible(True)> _
  Shadows Function GetEnumerator() As <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> IEnumerator
End Interface

End Namespace
