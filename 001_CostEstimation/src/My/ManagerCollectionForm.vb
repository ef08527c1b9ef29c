' Holds one shared, string-keyed registry of forms through a single lazily created instance;
' AddForm stores a form only under a key not yet used.
Namespace My
    Public Class ManagerCollectionForm
        Private mCollection As New System.Collections.Generic.Dictionary(Of String, Windows.Forms.Form)
        Private Shared FObject As ManagerCollectionForm

        Public Shared Function instance() As ManagerCollectionForm
            If FObject Is Nothing Then FObject = New ManagerCollectionForm
            Return FObject
        End Function

        Public Function AddForm(ByVal mKey As String, ByVal mForm As Windows.Forms.Form) As Windows.Forms.Form
            Dim Value As New Windows.Forms.Form
            ' When the key is absent, TryGetValue resets Value to Nothing, so the inner check
            ' passes; a duplicate key keeps its first form.
            If Not mCollection.TryGetValue(mKey, Value) Then
                If Value Is Nothing Then
                    mCollection.Add(mKey, mForm)
                End If
            End If
        End Function
    End Class
End Namespace
