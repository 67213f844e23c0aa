Public Class EventChanges
#Region "防止回收"
    Shared Sub New()

    End Sub
    ''' <summary>
    ''' Every instance records itself in the shared weak list, so the list never keeps an instance
    ''' from being collected.
    ''' </summary>
    Public Sub New()
        RegisterInstance(Me)
    End Sub
    Private Shared instanceReferences As New List(Of WeakReference)
    ''' <summary>
    ''' Compaction runs only when the list is full: live references slide to the front in order, the
    ''' dead tail is removed and capacity shrinks to the count, so 4 slots with 2 dead leave 2
    ''' before Add grows the list.
    ''' </summary>
    Private Shared Sub RegisterInstance(ByVal instance)
        SyncLock instanceReferences
            If instanceReferences.Count = instanceReferences.Capacity Then
                Dim i As Int32 = 0
                For j As Int32 = 0 To instanceReferences.Count - 1
                    Dim w As WeakReference = instanceReferences(j)
                    If w.IsAlive Then
                        If j <> i Then instanceReferences(i) = instanceReferences(j)
                        i += 1
                    End If
                Next
                instanceReferences.RemoveRange(i, instanceReferences.Count - i)
                instanceReferences.Capacity = instanceReferences.Count
            End If
            instanceReferences.Add(New WeakReference(instance))
        End SyncLock
    End Sub
#End Region
#Region "换肤"
    Public Event ChangesInSkined(ByVal SkinName As String)
    Public Sub ChangesInSkin(ByVal SkinName As String)
        RaiseEvent ChangesInSkined(SkinName)
    End Sub
#End Region

#Region "变更语言相关事件"
    Public Event ChangesInLanguageed(ByVal LanguageNumber As Integer)

    ''' <summary>
    ''' The string is converted to Integer when the event is raised, so it must hold a whole number.
    ''' </summary>
    Public Sub ChangesInLanguage(ByVal LanguageNumber As String)
        RaiseEvent ChangesInLanguageed(LanguageNumber)
    End Sub
#End Region

End Class
