''' <summary>
''' Shared globals of every form and of GOPRI. All numeric values written to the data file are
''' Double, because GOPRI_Load reads records 3 to 1200 back into the one Double A; drawing
''' coordinates are Single; loop counters and record numbers are Integer.
''' </summary>
Module Module1

    '保存ファイル
    Public savefile As String
    Public filenum As Integer
    Public Drive As String
    Public Folder As String

    '画面の状態
    Public NEWF As Integer
    ''' <summary>
    ''' Set to 9999 by Form7's OK on a new file, as the embankment tests check once the basic data
    ''' is saved.
    ''' </summary>
    Public NEW2 As Integer
    Public NEW4 As Integer
    Public Msg As Integer
    Public DISPH As Integer
    Public DISPW As Integer
    Public drawflag As Boolean

    '保存データ
    Public TITLE As String
    Public PONP As String
    Public ComName As String
    Public A As Double
    ''' <summary>
    ''' Elements 0 to 11 are the embankment sizes that Form5's OK writes to records 38 to 49, so
    ''' record = 38 + index. Element 2 is derived rather than typed: L0 3 plus h 2 times (n1 1.5 +
    ''' n2 2) gives 10 in record 40. Element 11 holds TextBox21's value even though that box is
    ''' filled among the others.
    ''' </summary>
    Public C(50) As Double
    Public D(50) As Double
    Public U(50) As Double
    Public T(60) As Double
    Public Z(10) As Double
    Public X(2, 100) As Double
    Public Y(2, 100) As Double
    Public W(2, 100) As Double
    ''' <summary>
    ''' Each bound is an upper index, so F(3, 4) has 4 × 5 = 20 elements, X(2, 100) has 3 × 101 =
    ''' 303, and C(50) has 51.
    ''' </summary>
    Public F(3, 4) As Double
    Public DT(9, 1) As Double
    Public HK(9) As Double
    Public HS(9) As Double
    Public HDW(10) As Double
    Public SVIEW(10) As Double
    Public OBI As Double
    Public TOUSUI As Double
    Public KEISUU As Double
    Public SANTEI As Double
    Public SANTEIF4 As Double
    ''' <summary>
    ''' Holds 13 once Form7 is opened on a file saved under its second condition (Radio402).
    ''' </summary>
    Public TEKIYOU As Double
    Public EIKYO As Double
    Public YAITA As Double
    Public KANNYU As Double
    Public ENTYOU As Double
    Public DAISUU As Double
    Public HAISUI As Double
    Public DEG As Double
    Public Q As Double
    Public LMAX As Double
    Public T1 As Double
    Public T2 As Double

    '計数
    Public I As Integer
    ''' <summary>
    ''' Like I, these counters are module-wide. A routine that loops on one of them and calls
    ''' another routine using the same name shares that variable, so the inner loop moves the outer
    ''' loop's position.
    ''' </summary>
    Public I1 As Integer
    Public I2 As Integer
    Public J As Integer
    Public J1 As Integer
    Public J2 As Integer
    Public J3 As Integer
    Public J4 As Integer
    Public J5 As Integer
    Public J6 As Integer
    Public J7 As Integer
    Public JR As Integer
    Public JRP As Integer
    Public PNO As Integer
    Public WAKUSEN As Integer

    '印刷文字列
    Public PR(1200) As String
    Public PTEXT(50) As String
    Public TBNO As String
    Public DAT1, DAT2, DAT3, DAT4, DAT5, DAT6, DAT7, DAT8, DAT9, DAT10, DAT11, DAT12, DAT13 As String
    Public DAT14, DAT15, DAT16, DAT17 As String
    Public DAT101, DAT102, DAT103, DAT104, DAT105 As String
    Public DATCOS, DATSIN, DATTAN As String

    '図形ファイル
    Public GRAPPATH As String
    Public GRAPPATH1, GRAPPATH2, GRAPPATH3, GRAPPATH4, GRAPPATH5, GRAPPATH6 As String
    Public GRAPPATH7, GRAPPATH8, GRAPPATH9, GRAPPATH10, GRAPPATH11, GRAPPATH12 As String
    Public GRAPPATH13, GRAPPATH14, GRAPPATH15, GRAPPATH16, GRAPPATH17, GRAPPATH18 As String

    '描画座標
    Public X1, X2, X3, X5, X6 As Single
    Public Y1, Y2, Y3, Y5 As Single
    Public XP, YP, XP1, YP1, SP As Single
    Public LINE1, LINE2, LINE3, LINE4, LINE5, LINE6, LINE7 As Single
    Public LINE8, LINE9, LINE10, LINE11, LINE12, LINE13, LINE14 As Single
    Public LINE15, LINE16, LINE17, LINE18, LINE19, LINE20, LINE21 As Single
    Public LINE101, LINE102, LINE103 As Single
    Public LINEX(10) As Single
    Public LINEY(10) As Single
    Public VIEWX(20) As Single
    Public VIEWY(20) As Single
    Public TABSET(10) As Single
    Public PLANX, PLANY, PLANX1, PLANY1, PLANSIZEX, PLANSIZEY As Single
    Public PLANXMIN, PLANYMIN, DWPXMIN, DWPYMIN As Single
    Public XMAX, YMAX, WELLR As Single
    Public SSCALE, XSCALE, YSCALE, XSSCALE, YSSCALE As Single

End Module
