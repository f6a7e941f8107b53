Option Strict Off
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Orders the rows of a ListView by the scene's stream order, so the list follows the stacking
    ''' order of the layers. Each item's Tag holds its 0-based stream index (an Integer).
    ''' </summary>
    Public Class ListViewItemComparer
        Implements System.Collections.IComparer

        Private m_pVideoMixerScene As VelneLor.IMLVideoMixerScene

        Public Sub New(ByVal pVideoMixerScene As VelneLor.IMLVideoMixerScene)
            m_pVideoMixerScene = pVideoMixerScene
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim returnVal As Integer
            Try
                Dim iX As Integer = 0
                ' A Tag that is not an Integer, or a mixer call that fails, falls into the Catch.
                m_pVideoMixerScene.GetStreamOrder(CInt(CType(x, ListViewItem).Tag), iX)
                Dim iY As Integer = 0
                m_pVideoMixerScene.GetStreamOrder(CInt(CType(y, ListViewItem).Tag), iY)
                ' Ascending by stacking order: 3 against 1 gives 1, equal orders give 0.
                If iX > iY Then
                    returnVal = 1
                ElseIf iX = iY Then
                    returnVal = 0
                Else
                    returnVal = -1
                End If
            Catch ex As Exception
                ' On any failure x ranks before y, even when both are the same item.
                returnVal = -1
            End Try
            Return returnVal
        End Function
    End Class

    ''' <summary>
    ''' The signature of the mixer's OnEvent, used to pass an event to the UI thread with Invoke.
    ''' </summary>
    Private Delegate Sub VideoMixer_OnEvent_Callback(ByVal _lEventCode As Integer, ByVal _lParam1 As Integer, ByVal _lParam2 As Integer, ByVal _lExtParam As Integer)
End Class
