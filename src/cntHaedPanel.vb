Namespace cntHaedPanel

    'ヘッダー部
    '　0:タイトル 1:システム名 2:バージョン 3:店舗見出し 4:店舗番号
    '　5:端末見出し 6:端末番号 7:担当者見出し 8:担当者コード 9:担当者名
    Public Class cntHeadPanel
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' Holds the text for each of the ten labels. Setting mcntHP_NAME changes only this array;
        ''' the labels show it only after mcntHP_Disp.
        ''' </summary>
        Private mstrNAME(9) As String
        Private mlblNAME(9) As Label

        Public Sub New()
            InitializeComponent()
            ' Must run after InitializeComponent, because it writes to the labels that
            ' InitializeComponent creates.
            Call mcntHP_Init()
        End Sub

        Private Sub InitializeComponent()
            Dim fntItem As New Font("MS UI Gothic", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(128, Byte))
            '               左, 上, 幅, 高
            Dim intPos(,) As Integer = {{16, 12, 560, 48},
                                        {700, 10, 180, 20}, {880, 10, 124, 20},
                                        {16, 68, 80, 22}, {96, 68, 60, 22},
                                        {176, 68, 80, 22}, {256, 68, 60, 22},
                                        {336, 68, 64, 22}, {400, 68, 64, 22}, {464, 68, 320, 22}}
            Me.SuspendLayout()
            For i As Integer = 0 To 9
                mlblNAME(i) = New Label
                mlblNAME(i).Location = New Point(intPos(i, 0), intPos(i, 1))
                mlblNAME(i).Size = New Size(intPos(i, 2), intPos(i, 3))
                mlblNAME(i).Font = fntItem
                mlblNAME(i).ForeColor = Color.White
                mlblNAME(i).BackColor = Color.Transparent
                Me.Controls.Add(mlblNAME(i))
            Next
            mlblNAME(0).Font = New Font("MS UI Gothic", 26.25!, FontStyle.Bold, GraphicsUnit.Point, CType(128, Byte))
            mlblNAME(0).TextAlign = ContentAlignment.MiddleLeft
            mlblNAME(2).TextAlign = ContentAlignment.TopRight
            Me.BackColor = Color.FromArgb(0, 64, 128)
            Me.Size = New Size(1012, 96)
            Me.ResumeLayout(False)
        End Sub

        '初期化
        Public Sub mcntHP_Init()
            For i As Integer = 0 To 9
                mstrNAME(i) = ""
                mlblNAME(i).Text = ""
            Next
        End Sub

        Public Property mcntHP_NAME(ByVal i As Integer) As String
            Get
                ' An index outside 0 to 9 throws, because both arrays have exactly ten elements.
                Return mstrNAME(i)
            End Get
            Set(ByVal value As String)
                mstrNAME(i) = value
            End Set
        End Property

        '表示
        Public Sub mcntHP_Disp()
            For i As Integer = 0 To 9
                mlblNAME(i).Text = mstrNAME(i)
            Next
        End Sub

    End Class

End Namespace
