Imports System.Windows.Forms

Partial Public Class MouseTool

	''' <summary>
	''' A left press starts a drag at the pointer. Both points start there, so a release without
	''' movement counts as a Point. A right press cancels a running drag.
	''' </summary>
	Private Sub Control_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
		If e.Button = MouseButtons.Left Then
			_Pos1.X = e.X
			_Pos1.Y = e.Y
			_Pos2.X = e.X
			_Pos2.Y = e.Y
			_Pos1_Image = TransformViewerToImage(_Pos1)
			_Pos2_Image = TransformViewerToImage(_Pos2)
			_Selection = New Selection(_SelectionMode)
			_Selection.SelectionType = SelectionType.Point
			_Dragging = True
			RaiseEvent LMouseDown(Me, e)
		ElseIf (e.Button And MouseButtons.Right) = MouseButtons.Right Then
			' Mono reports every held button with the press, so Right is tested as a flag.
			_Dragging = False
			RaiseEvent RMouseDown(Me, e)
		End If
		_DrawContext.Invalidate()
	End Sub

End Class
