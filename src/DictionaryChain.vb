' Walks the key/value pairs of several dictionaries as one sequence, through the nested
' enumerator. The enumerator keeps the caller's list of dictionaries and goes through it in list
' order. For each dictionary it hands off to that dictionary's own enumerator. dictionaryIndex
' marks the dictionary in use and innerEnumerator holds its enumerator. The constructor and Reset
' set both to before the first dictionary, so MoveNext must be called before Current.
Partial Friend NotInheritable Class DictionaryChain(Of TKey, TValue)
    Implements IEnumerable(Of KeyValuePair(Of TKey, TValue))

    Friend NotInheritable Class DictionaryChainEnumerator
        Implements IEnumerator(Of KeyValuePair(Of TKey, TValue))

        Public Sub New(ByVal dictionaryList As List(Of Dictionary(Of TKey, TValue)))
            dictionaries = dictionaryList

            Reset()
        End Sub

        Private dictionaries As List(Of Dictionary(Of TKey, TValue))
        ''' <summary>
        ''' Index into dictionaries of the dictionary being read; Reset sets it to -1, before the
        ''' first dictionary.
        ''' </summary>
        Private dictionaryIndex As Integer = 0

        Private innerEnumerator As System.Collections.IEnumerator

        Private isDisposed As Boolean


#Region " IEnumerator(Of KeyValuePair(Of TKey, TValue)) Members "

        Friend ReadOnly Property Current() As System.Collections.Generic.KeyValuePair(Of TKey, TValue) Implements System.Collections.Generic.IEnumerator(Of System.Collections.Generic.KeyValuePair(Of TKey, TValue)).Current
            Get
                If dictionaryIndex < 0 Then
                    Throw New InvalidOperationException(ResourceStrings.GetString(254349512))
                End If

                If innerEnumerator Is Nothing Then
                    Throw New InvalidOperationException(ResourceStrings.GetString(254349502))
                End If

                Dim o As Object = innerEnumerator.Current

                ' KeyValuePair is a structure, so returning Nothing here gives the default pair,
                ' not a null reference.
                If o Is Nothing Then Return Nothing

                Return CType(o, KeyValuePair(Of TKey, TValue))

            End Get
        End Property

#End Region

#Region " IEnumerator Members "

        Private ReadOnly Property Current1() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Me.Current
            End Get
        End Property

        Friend Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext

            If dictionaryIndex < 0 Then
                System.Diagnostics.Trace.Assert(innerEnumerator Is Nothing)
            End If

            If innerEnumerator IsNot Nothing AndAlso innerEnumerator.MoveNext Then
                Return True
            End If

            innerEnumerator = Nothing

            ' Stops once the last dictionary is used up; with an empty list Count - 1 is -1, which
            ' equals the index after Reset, so it returns False at once.
            If dictionaryIndex = dictionaries.Count - 1 Then Return False


            dictionaryIndex += 1

            innerEnumerator = dictionaries(dictionaryIndex).GetEnumerator

            ' Recurses so the newly opened dictionary is tried at once, and an empty one falls
            ' through to the next. For [{a}, {}, {b}], the call after a skips the empty dictionary
            ' and returns True at b.
            Return MoveNext()

        End Function

        Friend Sub Reset() Implements System.Collections.IEnumerator.Reset
            innerEnumerator = Nothing

            dictionaryIndex = -1

        End Sub

#End Region

#Region " IDisposable Members "

#Region " IDisposable Support "
        ' Do not change or add Overridable to these methods.
        ' Put cleanup code in MarkDisposed(ByVal disposing As Boolean).
        Protected Sub MarkDisposed(ByVal disposing As Boolean)
            isDisposed = True
        End Sub
        ' Do not change this code.  Put cleanup code in MarkDisposed(ByVal disposing As Boolean) above.
        Public Sub Dispose() Implements IDisposable.Dispose
            MarkDisposed(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region
#End Region

    End Class

End Class
