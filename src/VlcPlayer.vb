Imports System.Runtime.InteropServices

''' <summary>
''' One media player over libVLC 3. Times are in milliseconds; GetState gives libVLC's state
''' number (1 opening, 3 playing, 4 paused, 5 stopped, 6 ended, 7 error).
''' </summary>
Public Class VlcPlayer
    ''' <summary>
    ''' One libVLC instance is shared by every VlcPlayer; the first constructor makes it and later
    ''' ones reuse it.
    ''' </summary>
    Private Shared Instance As IntPtr
    ''' <summary>
    ''' This object's own media player, made from the shared instance; every public method acts on
    ''' it.
    ''' </summary>
    Private Player As IntPtr

    ''' <summary>
    ''' Called with no arguments, so libVLC starts with its defaults plus the plugin path set in the
    ''' environment.
    ''' </summary>
    <DllImport("libvlc")> Private Shared Function libvlc_new(ByVal argc As Integer, ByVal argv As String()) As IntPtr
    End Function
    <DllImport("libvlc")> Private Shared Function libvlc_media_player_new(ByVal inst As IntPtr) As IntPtr
    End Function
    ''' <summary>
    ''' The path is marshalled as UTF-8, so names with non-ASCII characters reach libVLC intact.
    ''' </summary>
    <DllImport("libvlc")> Private Shared Function libvlc_media_new_path(ByVal inst As IntPtr, <MarshalAs(UnmanagedType.LPUTF8Str)> ByVal path As String) As IntPtr
    End Function
    <DllImport("libvlc")> Private Shared Sub libvlc_media_player_set_media(ByVal mp As IntPtr, ByVal md As IntPtr)
    End Sub
    <DllImport("libvlc")> Private Shared Sub libvlc_media_release(ByVal md As IntPtr)
    End Sub
    <DllImport("libvlc")> Private Shared Function libvlc_media_player_play(ByVal mp As IntPtr) As Integer
    End Function
    <DllImport("libvlc")> Private Shared Sub libvlc_media_player_set_pause(ByVal mp As IntPtr, ByVal pause As Integer)
    End Sub
    <DllImport("libvlc")> Private Shared Sub libvlc_media_player_stop(ByVal mp As IntPtr)
    End Sub
    <DllImport("libvlc")> Private Shared Function libvlc_media_player_get_state(ByVal mp As IntPtr) As Integer
    End Function
    ''' <summary>
    ''' Returns a 64-bit millisecond value; Duration and GetPlayTime narrow it to Integer.
    ''' </summary>
    <DllImport("libvlc")> Private Shared Function libvlc_media_player_get_length(ByVal mp As IntPtr) As Long
    End Function
    <DllImport("libvlc")> Private Shared Function libvlc_media_player_get_time(ByVal mp As IntPtr) As Long
    End Function
    <DllImport("libvlc")> Private Shared Sub libvlc_media_player_set_time(ByVal mp As IntPtr, ByVal time As Long)
    End Sub
    <DllImport("libvlc")> Private Shared Function libvlc_audio_get_volume(ByVal mp As IntPtr) As Integer
    End Function
    <DllImport("libvlc")> Private Shared Function libvlc_audio_set_volume(ByVal mp As IntPtr, ByVal volume As Integer) As Integer
    End Function
    <DllImport("libvlc")> Private Shared Sub libvlc_video_set_aspect_ratio(ByVal mp As IntPtr, ByVal aspect As String)
    End Sub
    <DllImport("libvlc")> Private Shared Sub libvlc_media_player_set_hwnd(ByVal mp As IntPtr, ByVal drawable As IntPtr)
    End Sub
    ''' <summary>
    ''' X11 window ids are 32-bit, hence the UInteger drawable.
    ''' </summary>
    <DllImport("libvlc")> Private Shared Sub libvlc_media_player_set_xwindow(ByVal mp As IntPtr, ByVal drawable As UInteger)
    End Sub

    Public Sub New(ByVal pluginsDirectory As String)
        ' Only the first construction sets up libVLC, so a plugins directory passed to a later
        ' player has no effect.
        If Instance = IntPtr.Zero Then
            ' The variable must be set before libvlc_new, which reads it; a missing directory
            ' leaves any existing value in place.
            If My.Computer.FileSystem.DirectoryExists(pluginsDirectory) Then Environment.SetEnvironmentVariable("VLC_PLUGIN_PATH", pluginsDirectory)
            Instance = libvlc_new(0, Nothing)
        End If
        Player = libvlc_media_player_new(Instance)
    End Sub

    ''' <summary>
    ''' On X11 libVLC draws into the window itself, under its child windows, so the video goes to
    ''' the top-most control that fills the window (such as the cover panel of FA).
    ''' </summary>
    Public Sub SetRenderWindow(ByVal handle As IntPtr)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Dim c As Control = Control.FromHandle(handle)
            ' Controls(0) is the front-most child in WinForms z-order, so this walks down the
            ' chain of front-most children to a control that has none.
            Do While c IsNot Nothing AndAlso c.Controls.Count > 0
                c = c.Controls(0)
            Loop
            ' A handle that belongs to no WinForms control gives Nothing, and then the handle
            ' passed in is used unchanged.
            If c IsNot Nothing Then handle = c.Handle
            libvlc_media_player_set_xwindow(Player, CUInt(handle.ToInt64))
        Else
            libvlc_media_player_set_hwnd(Player, handle)
        End If
    End Sub

    ''' <summary>
    ''' Opens and starts the file, and returns once it plays with its length known, or has failed
    ''' or ended (5 s at the most).
    ''' </summary>
    Public Sub PlayFile(ByVal path As String)
        Dim media As IntPtr = libvlc_media_new_path(Instance, path)
        libvlc_media_player_set_media(Player, media)
        ' Releasing straight after set_media is allowed because the player keeps its own reference
        ' to the media.
        libvlc_media_release(media)
        libvlc_media_player_play(Player)
        Dim until As Date = Date.Now.AddSeconds(5)
        ' Loops while under 5 s, the state is below 5, and the player is not both playing or
        ' paused and of known length: state 1 keeps waiting, state 3 with length 0 keeps waiting,
        ' state 3 with length 4000 returns, and state 6 or 7 returns. It blocks the calling
        ' thread, which is the UI thread when a form calls it.
        Do While Date.Now < until And GetState() < 5 And Not (GetState() >= 3 And Duration > 0)
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Sub Play()
        libvlc_media_player_play(Player)
    End Sub

    Public Sub Pause()
        ' Passing 1 only pauses; Play resumes a paused player.
        libvlc_media_player_set_pause(Player, 1)
    End Sub

    Public Sub [Stop]()
        libvlc_media_player_stop(Player)
    End Sub

    Public Function GetState() As Integer
        Return libvlc_media_player_get_state(Player)
    End Function

    Public ReadOnly Property Duration() As Integer
        Get
            Return libvlc_media_player_get_length(Player)
        End Get
    End Property

    Public Function GetPlayTime() As Integer
        Return libvlc_media_player_get_time(Player)
    End Function

    Public Sub SetPlayTime(ByVal time As Long)
        libvlc_media_player_set_time(Player, time)
    End Sub

    Public Function GetVolume() As Integer
        Return libvlc_audio_get_volume(Player)
    End Function

    Public Sub SetVolume(ByVal volume As Integer)
        libvlc_audio_set_volume(Player, volume)
    End Sub

    Public Sub SetRatio(ByVal ratio As String)
        libvlc_video_set_aspect_ratio(Player, ratio)
    End Sub
End Class
