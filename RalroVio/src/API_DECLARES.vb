Option Explicit On
Option Strict On
Imports Microsoft.Win32
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports System.Media


Module API_DECLARES
    '=========================================================================
    ' Windows API functions Declaration
    '=========================================================================

    Declare Unicode Function LoadLibrary Lib "kernel32" Alias "LoadLibraryW" ( _
       ByVal lpLibFileName As String) As Integer

    Declare Unicode Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoW" _
    (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As String, _
                                           ByVal fuWinIni As Integer) As Integer
    Declare Function GetTickCount Lib "kernel32" Alias "GetTickCount" () As Integer

    ''' <summary>
    ''' Without the Unicode modifier, lpBuffer is marshaled as ANSI text for FormatMessageA.
    ''' </summary>
    Declare Function FormatMessage Lib "kernel32" Alias "FormatMessageA" (ByVal dwFlags As Integer, ByVal lpSource As Integer, ByVal dwMessageId As Integer, ByVal dwLanguageId As Integer, lpBuffer As String, ByVal nSize As Integer, ByVal Arguments As Integer) As Integer

    Public Const FORMAT_MESSAGE_FROM_SYSTEM As Integer = &H1000

    '=========================================================================
    ' Windows API functions Auxiliary procedures
    '=========================================================================

    'make pass control to the operating system
    Public Sub Sleep(ByVal msec As Integer)
        ' DoEvents on both sides lets queued window messages and event handlers run, because
        ' Thread.Sleep blocks the UI thread in between.
        DoEvents() '--> Passes control to Windows to make program more responsive
        Thread.Sleep(msec)
        DoEvents() '--> Passes control to Windows to make program more responsive
    End Sub

    Public Function Get_ApiErrMsg(ByVal ErrCode As Integer) As String
        Dim msg As String
        Dim l As Integer
        Dim ErrMgs1 As String
        ' FormatMessage writes into the caller's buffer, so it is pre-filled to 512 characters and
        ' that length is passed as nSize.
        msg = Space(512)
        l = FormatMessage(FORMAT_MESSAGE_FROM_SYSTEM, 0, ErrCode, 0, msg, Len(msg), 0)
        ' The return value is the number of characters written; 0 on failure leaves the text
        ' empty.
        ErrMgs1 = Left$(msg, l)
        If Right$(ErrMgs1, 2) = vbCrLf Then
            msg = Left$(ErrMgs1, l - 2)
        Else
            msg = ErrMgs1
        End If
        ErrMgs1 = "Fehler: " & ErrCode
        Get_ApiErrMsg = Format2(ErrMgs1, msg)
    End Function


    Public Sub DoEvents()
        Application.DoEvents()
    End Sub


#Region "PDA Sound"

    Private Player As SoundPlayer

    ''' <summary>
    ''' Play a sound (*.wav) file using Player Control.
    ''' </summary>
    ''' <param name="Name">The name of the *.wav sound file to play.</param>
    ''' <param name="PlayLoop">Whether sound is played in a loop.</param>
    ''' <param name="Async">(No effect) Whether asynchronously.</param>
    Public Sub PlaySoundFile(ByVal Name As String, ByVal PlayLoop As Boolean, ByVal Async As Boolean)
        If SOUND = False Then
            Exit Sub
        End If

        Try

            ' Initialize the player.

            If Player Is Nothing Then

                ' One player is shared, so a new call replaces whatever sound it was playing.
                Player = New SoundPlayer

            End If

            ' Set the player's sound location.

            Player.SoundLocation = Name

            ' Play sound as requested.

            If PlayLoop Then

                Player.PlayLooping()

            Else

                ' SoundPlayer.Play already returns before the sound ends; Async is not used.
                Player.Play()

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error playing sound")
        End Try

    End Sub

    ''' <summary>
    ''' Stop a sound that is being played using Player Control.
    ''' </summary>
    Public Sub StopPlayingSound()
        ' When SOUND is off this still stops a loop started earlier.
        If SOUND = False AndAlso Player Is Nothing Then
            Exit Sub
        End If

        If Player Is Nothing Then
            Exit Sub
        End If

        Player.Stop()

    End Sub

#End Region

End Module
