' Stand-in for the label printer's ActiveX control (AxMLMECONTROLLib.AxMLmeControl), which drives
' a device and needs COM: neither can be had here. A layout file (*.mllay) is, for this stand-in,
' plain text with one input field a line ("name,..."); Output appends what the printer would
' print to printed.txt in the layout file's folder.
Imports System.IO

Namespace MLMECONTROLLib
    Public Enum Protocols
        CASIOCPCL
    End Enum

    Public Enum OutCuts
        CutDisable
    End Enum
End Namespace

Namespace AxMLMECONTROLLib

    ''' <summary>
    ''' This class inherits Control, whereas a wrapper generated for an ActiveX control inherits
    ''' AxHost. So here OcxState is only stored, and BeginInit/EndInit do nothing, while AxHost uses
    ''' them to set up the COM control.
    ''' </summary>
    Public Class AxMLmeControl
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Property OcxState As AxHost.State
        Public Property LayoutFile As String = ""
        Public Property Protocol As MLMECONTROLLib.Protocols
        Public Property Setting As String = ""
        Public Property OutCut As MLMECONTROLLib.OutCuts
        Public Property MultiCut As Integer
        Public Property Offset As String = ""

        Private mlstFields As List(Of String)
        Private ReadOnly mdicData As New Dictionary(Of String, String)

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ' 0 = 開いた、1 = レイアウトファイル無し、2 = プリンター無し
        Public Function OpenPort(ByVal intPort As Integer) As Integer
            If Not File.Exists(LayoutFile) Then Return 1
            If Not Setting.StartsWith("DRV:") OrElse _
               Not System.Drawing.Printing.PrinterSettings.InstalledPrinters.Cast(Of String).Contains(Setting.Substring(4)) Then Return 2
            mlstFields = New List(Of String)(File.ReadAllLines(LayoutFile).Where(Function(s) s.Trim <> ""))
            mdicData.Clear()
            Return 0
        End Function

        Public Function GetInputFields(ByRef intCount As Integer, ByRef objFields As Object) As Integer
            If mlstFields Is Nothing Then Return 1
            intCount = mlstFields.Count
            objFields = mlstFields.ToArray
            Return 0
        End Function

        Public Function SetPrnDataField(ByVal strName As String, ByVal strData As String) As Integer
            If Not mlstFields.Exists(Function(s) s.Split(","c)(0) = strName) Then Return 3
            mdicData(strName) = strData
            Return 0
        End Function

        Public Function Output() As Integer
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine("[" & Setting & "] " & LayoutFile)
            sb.AppendLine("Offset=" & Offset & " OutCut=" & OutCut.ToString & " MultiCut=" & MultiCut)
            For Each kv As KeyValuePair(Of String, String) In mdicData
                sb.AppendLine(kv.Key & "=" & kv.Value)
            Next
            File.AppendAllText(Path.Combine(Path.GetDirectoryName(LayoutFile), "printed.txt"), sb.ToString & vbCrLf)
            Return 0
        End Function

        Public Sub ClosePort()
            mlstFields = Nothing
        End Sub
    End Class

End Namespace
