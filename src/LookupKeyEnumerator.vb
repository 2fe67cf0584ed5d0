' Steps through the keys of a Dictionary(Of LookupKey, Integer). It copies them into an array when
' it is constructed or reset, then walks that array by index. Changes to the dictionary after the
' copy are not seen until Reset is called again.
#Region " Enumerator "
Friend NotInheritable Class LookupKeyEnumerator
    Implements IEnumerator(Of LookupKey)

    Public Sub New(ByVal dictionary As Dictionary(Of LookupKey, Integer))
        source = dictionary
        Reset()
    End Sub
    Private source As Dictionary(Of LookupKey, Integer)

    Private keyIndex As Integer = -1
    Private keys As LookupKey()

#Region " IEnumerator(Of LookupKey) Members "

    Friend ReadOnly Property Current() As LookupKey Implements System.Collections.Generic.IEnumerator(Of LookupKey).Current
        Get
            ' Valid only after a MoveNext that returned True; before the first call or past the
            ' end it throws.
            If keyIndex < 0 Then
                Throw New System.ArgumentException()
            ElseIf keyIndex > UBound(keys) Then
                Throw New System.ArgumentException()
            Else
                Return keys(keyIndex)
            End If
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
        keyIndex += 1
        ' Past the end, each further call still increments the index and keeps returning False.
        Return keyIndex <= UBound(keys)
    End Function

    Friend Sub Reset() Implements System.Collections.IEnumerator.Reset
        keyIndex = -1

        ' An empty dictionary gives keys(-1), a zero-length array with UBound -1, so the first
        ' MoveNext returns False.
        ReDim keys(source.Count - 1)

        source.Keys.CopyTo(keys, 0)

    End Sub

#End Region

#Region " IDisposable Members "

    Private isDisposed As Boolean = False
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

End Class
#End Region
