' Walks the key/value pairs of a list of dictionaries in list order, finishing each dictionary
' before starting the next, and separately walks a snapshot of one dictionary's keys. The chain
' enumerator keeps an index into the list plus an inner enumerator over the current dictionary,
' and moves to the next dictionary whenever the inner one runs out. The key enumerator copies the
' keys into an array when it is built and on every Reset, so later changes to the dictionary go
' unseen until Reset.
Partial Friend NotInheritable Class DictionaryChain(Of TKey, TValue)
	Implements IEnumerable(Of KeyValuePair(Of TKey, TValue))

	Friend NotInheritable Class Enumerator
		Implements IEnumerator(Of KeyValuePair(Of TKey, TValue))

		Private ReadOnly _dictionaries As List(Of Dictionary(Of TKey, TValue))

		Public Sub New(
		  ByVal list As List(Of Dictionary(Of TKey, TValue)))
			_dictionaries = list
			' Reset leaves the index at -1 with no inner enumerator, so MoveNext must be called
			' before Current is read.
			Reset()
		End Sub

		Private _index As Integer = 0
		Private _inner As IEnumerator
		Friend ReadOnly Property Current() As KeyValuePair(Of TKey, TValue) Implements IEnumerator(Of KeyValuePair(Of TKey, TValue)).Current
			Get
				If _index < 0 Then Throw New InvalidOperationException(ErrorMessages.GetString(-1216355764))
				If _inner Is Nothing Then Throw New InvalidOperationException(ErrorMessages.GetString(-1216355754))
				Dim item As Object = _inner.Current
				If item Is Nothing Then Return Nothing Else Return DirectCast(item, KeyValuePair(Of TKey, TValue))
			End Get
		End Property

		Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements IEnumerator.Current
			Get
				Return Current
			End Get
		End Property

		Friend Function MoveNext() As Boolean Implements IEnumerator.MoveNext
			If _index < 0 Then
				Trace.Assert(_inner Is Nothing)
			End If
			If Not _inner Is Nothing AndAlso _inner.MoveNext Then Return True
			_inner = Nothing
			' With an empty list, Count - 1 is -1, which equals the starting index, so the first
			' MoveNext returns False.
			If _index = (_dictionaries.Count - 1) Then Return False
			_index += 1
			_inner = _dictionaries.Item(_index).GetEnumerator
			If _inner.MoveNext() Then Return True
			' An empty dictionary is skipped by moving on to the next one.
			Return MoveNext()
		End Function

		Friend Sub Reset() Implements IEnumerator.Reset
			_inner = Nothing
			_index = -1
		End Sub

		Private _disposed As Boolean
		Protected Sub Dispose(ByVal disposing As Boolean)
			_disposed = True
		End Sub
		Public Sub Dispose() Implements IDisposable.Dispose
			Dispose(True)
			GC.SuppressFinalize(Me)
		End Sub
	End Class
End Class

Friend NotInheritable Class KeyEnumerator
	Implements IEnumerator(Of DictionaryKey)
	Private ReadOnly _dictionary As Dictionary(Of DictionaryKey, Integer)
	Public Sub New(
	  ByVal dict As Dictionary(Of DictionaryKey, Integer))
		_dictionary = dict
		Reset()
	End Sub
	Private _keys() As DictionaryKey
	Private _position As Integer = -1
	Friend ReadOnly Property Current() As DictionaryKey Implements IEnumerator(Of DictionaryKey).Current
		Get
			If _position < 0 Then Throw New ArgumentException
			If _position > UBound(_keys) Then Throw New ArgumentException
			Return _keys(_position)
		End Get
	End Property

	Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements IEnumerator.Current
		Get
			Return Current
		End Get
	End Property

	Friend Function MoveNext() As Boolean Implements IEnumerator.MoveNext
		_position += 1
		' Position keeps growing past UBound on repeated calls, so Current throws once the end is
		' passed.
		Return _position <= UBound(_keys)
	End Function

	Friend Sub Reset() Implements IEnumerator.Reset
		_position = -1
		' For three keys this makes indices 0 to 2; for an empty dictionary ReDim to -1 gives an
		' empty array, so MoveNext returns False at once.
		ReDim _keys(_dictionary.Count - 1)
		_dictionary.Keys.CopyTo(_keys, 0)
	End Sub
	Private _disposed As Boolean = False
	Protected Sub Dispose(ByVal disposing As Boolean)
		_disposed = True
	End Sub
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
End Class
