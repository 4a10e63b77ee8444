' Stand-in for the Windows API Code Pack taskbar library (Microsoft.WindowsAPICodePack.Taskbar),
' which no registry here serves. It stands for a Windows 7 or later taskbar: nothing is drawn, and
' each call writes one line to standard output saying what the taskbar would show now. Only the
' members that Form1 uses are here.
Namespace Global.Microsoft.WindowsAPICodePack.Taskbar

    Public Enum TaskbarProgressBarState
        NoProgress = 0
        Normal = 2
        Paused = 8
    End Enum

    Public Class TaskbarManager
        Private Shared ReadOnly manager As New TaskbarManager

        Public Shared ReadOnly Property IsPlatformSupported As Boolean
            Get
                Return True
            End Get
        End Property

        Public Shared ReadOnly Property Instance As TaskbarManager
            Get
                Return manager
            End Get
        End Property

        Public ReadOnly Property ThumbnailToolBars As New ThumbnailToolBarManager

        Public Sub SetProgressState(state As TaskbarProgressBarState, windowHandle As IntPtr)
            Console.WriteLine("taskbar: progress state " & state.ToString())
        End Sub

        Public Sub SetProgressValue(currentValue As Integer, maximumValue As Integer, windowHandle As IntPtr)
            Console.WriteLine("taskbar: progress " & currentValue & " of " & maximumValue)
        End Sub
    End Class

    Public Class ThumbnailToolBarManager
        Public Sub AddButtons(windowHandle As IntPtr, ParamArray buttons As ThumbnailToolBarButton())
            Console.WriteLine("taskbar: buttons added: " & String.Join(" | ", buttons.Select(Function(b) b.Tooltip)))
        End Sub
    End Class

    Public Class ThumbnailButtonClickedEventArgs
        Inherits EventArgs
    End Class

    Public Class ThumbnailToolBarButton
        Public Property Icon As Icon
        Public Property Tooltip As String

        Public Event Click As EventHandler(Of ThumbnailButtonClickedEventArgs)

        Public Sub New(icon As Icon, tooltip As String)
            Me.Icon = icon
            Me.Tooltip = tooltip
        End Sub
    End Class

End Namespace
