Namespace NetworkDesigner.CommandPattern

    ''' <summary>
    ''' The undo history of one tab. InsertCommand records an action that has already been done and
    ''' clears the redo list; Undo reverts the latest action, Redo performs the latest undone one.
    ''' </summary>
    Public Class Invoker
        Private m_UndoList As New Stack(Of Command)
        Private m_RedoList As New Stack(Of Command)

        Public Sub InsertCommand(ByVal _Command As Command)
            m_UndoList.Push(_Command)
            m_RedoList.Clear()
        End Sub

        Public Sub Undo()
            If m_UndoList.Count > 0 Then
                Dim c As Command = m_UndoList.Pop()
                c.execute(True)
                m_RedoList.Push(c)
            End If
        End Sub

        Public Sub Redo()
            If m_RedoList.Count > 0 Then
                Dim c As Command = m_RedoList.Pop()
                c.execute()
                m_UndoList.Push(c)
            End If
        End Sub
    End Class

End Namespace
