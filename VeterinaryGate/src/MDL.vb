''' <summary>
''' Holds program-wide state as public module fields that any code can read or change: image sizes,
''' bitmaps and colour channel values, thumbnail dimensions, paths and a selected directory, a start
''' time, and several flags that start False.
''' </summary>
Module MDL
    Public imgX As Integer
    Public imgY As Integer
    Public adver As Boolean
    Public thmbNailWidth As Integer
    Public thmbNailHeight As Integer
    Public DriveChr As String
    Public HistoryItms As Integer
    Public imgName As String
    Public imgPath4mlvimgs As String
    Public SelectedDirectory As String
    Public P_interval As Integer, imgsCurnCnt, smtpserver As String
    Public StartTime As Date
    Public img As Bitmap
    Public pimg As Bitmap
    Public imgBlue, imgRed, imgGreen, imgAlpha As Single
    Public regrfrm As Boolean = False
    Public Surv As Boolean = False
    Public ReceivedFocus4mEditor As Boolean = False
    Public RImgpath As String = ""
End Module
