''' <summary>
''' Shared state of the forms: the player windows and players, the playlist arrays, the program's
''' folder, the supported extensions and the screens.
''' </summary>
Module Mbl
    Public BCur As Integer '当前播放窗口
    Public BF() As Form = {FA, FB} '播放窗口
    Public BexF() As Form = {ExFA, exFB} '扩展窗口
    Public BVp(1) As VlcPlayer
    Public BexVp(1) As VlcPlayer
    Public VP As VlcPlayer
    Public Exvp As VlcPlayer
    Public Biex As Single = 1 '扩展窗口透明度

    Public Bavifile As String = "" '当前文件
    Public BaviFileName(9999) As String '列表中的文件名
    Public BaviFileNameShow(9999) As String '列表中的全路径
    Public BaviFileNameCount As Integer
    Public BSongHeight As Integer = 20 '列表行高

    Public Dirstr As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
    Public Loaded As Boolean
    Public ExMovieString As String = "*.avi;*.mp4;*.wmv;*.mpg;*.mpeg;*.mov;*.mkv;*.flv;*.vob;*.3gp;"
    Public ExMusString As String = "*.mp3;*.wav;*.wma;*.ogg;*.flac;*.m4a;"
    Public ExPicString As String = "*.jpg;*.jpeg;*.png;*.bmp;*.gif;"

    Public BscrA As Screen = Screen.PrimaryScreen
    Public BscrB As Screen
    Public BscrCount As Integer
    Public ExShowTrue As Boolean

    Public Tver As Double = 1.0 '版本号
    Public Brnd As Integer = New Random().Next(100000, 1000000) '注册随机数

    Public BBeforeLocation As Point
    Public BBeforeLocation2 As Point

    ''' <summary>
    ''' A copy of the image, so that the file it was read from is not held open.
    ''' </summary>
    Public Function Ximage(ByVal img As Image) As Image
        Ximage = New Bitmap(img)
        img.Dispose()
    End Function
End Module
