Imports System.Drawing
''' <summary>
''' Plain holder of one mod's fields. FormRead opens File as a zip archive when it shows help or
''' history, so File must point to a readable archive for those views.
''' </summary>
Public Class Modification
    Public Index As Integer
    Public ImageListIdx As Integer
    Public Enabled As Boolean
    Public Checked As Boolean
    Public File As String
    Public Name As String
    Public Description As String
    Public Author As String
    Public Version As String
    Public WebLink As String
    Public Icon As Bitmap
    Public GameVersion As String
    Public MMVersion As String
    Public DateCreated As String
    Public DateUpdated As String
    Public Group As Integer
    Public SecondGroup As Integer
    Public UpdateCheck As String
    Public UpdateDownload As String
End Class
