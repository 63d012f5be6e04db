Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D

''' <summary>
''' Module-level fields are shared by the whole program; numeric fields start at zero, object fields
''' at Nothing and Booleans at False until assigned.
''' </summary>
Module MDL
    Public imgX, imgY, thmbNailWidth, thmbNailHeight, HistoryItms As Integer
    Public imgName, imgPath4mlvimgs, SelectedDirectory As String
    Public P_interval As Integer
    Public smtpserver As String
    Public imgsCurnCnt As String
    Public StartTime As DateTime
    Public ReceivedFocus4mEditor As Boolean = False
    Public img, pimg As Bitmap
    Public imgBlue, imgRed, imgGreen, imgAlpha As Single
    Public RImgpath As String = ""
End Module
