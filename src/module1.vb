' Holds the program's global configuration and shared state as one VB module, so every public
' field here is a single copy visible across the whole program. It combines fixed constants
' (server names, paths, size limits, a MySQL table definition), account strings read once from
' App.config, MySQL and SQL Server Compact connection objects, and fixed-size arrays for
' questions, answers and exam records, all sized from maxq. Several enums select modes, and each
' enum-typed field starts at 0 until assigned. Two small classes pair display text with a key for
' list and combo box entries.
Imports MySql.Data.MySqlClient
Imports System.Data.Odbc
Imports System.Data.SqlServerCe

Module Module1

    ''' <summary>
    ''' Members run from 1 to 4, so RunMode, left at its default of 0, matches no named member until
    ''' it is set.
    ''' </summary>
    Enum runmodeType As Integer
        adm = 1
        teacher = 2
        student = 3
        lite = 4
    End Enum
    Public Const buildDate As String = "(2021-12-22版)"
    Public Const version As String = "T211222"
    Public RunMode As runmodeType
    Public Const MaxImgSize As Integer = 1000000

    Public LocalIP As String
    Public Const dbhost As String = "examserver.example"
    Public Const webhost As String = "examserver.example"
    Public Const userDir As String = "/~ftpuser"
    Public Const reg_url As String = "https://dept.school.example/register.php?Lang=zh-tw"
    ' The accounts come from the program's settings (App.config), not from the code.
    Public ReadOnly ftpUid As String = Configuration.ConfigurationManager.AppSettings("ftpUid")
    Public ReadOnly ftpPwd As String = Configuration.ConfigurationManager.AppSettings("ftpPwd")
    Public Const ftpDir As String = "/data/ftpuser/"

    ''' <summary>
    ''' AppSettings returns Nothing for a missing key, so each of these ReadOnly fields can be
    ''' Nothing. They are read once when the module initializes and cannot be reassigned afterwards.
    ''' </summary>
    Public ReadOnly userid As String = Configuration.ConfigurationManager.AppSettings("userid")
    Public ReadOnly userpwd As String = Configuration.ConfigurationManager.AppSettings("userpwd")
    Public ReadOnly admuserid As String = Configuration.ConfigurationManager.AppSettings("admuserid")
    Public ReadOnly admuserpwd As String = Configuration.ConfigurationManager.AppSettings("admuserpwd")
    Public Const docurl As String = "https://docs.school.example/html/"

    ''' <summary>
    ''' VB array bounds are inclusive, so arrays sized with maxq hold maxq+1 slots per dimension.
    ''' For example, answer(1, maxq) is 2 × 101 and exam1(maxq + 1, 1) is 102 × 2.
    ''' </summary>
    Public Const maxq As Integer = 100  '數字大元素最多
    Public Const maxquestion2word As Short = 100
    Public examtotal As Integer
    Public examtotal2 As Integer 'last record for TOTAL ROW

    Public LoginId As String
    Public LoginSid As String
    Public loginName As String
    Public LoginDid As Short = 0
    Public LoginLevel As Byte 'teacher or Student(or admin) level= 0 (or =1)
    Public UseLimit As Short
    Public testmin, tmin As Short
    Public okcolor As Integer
    Public optAutoSync As Byte
    Public cid As Short
    Public cidname, cidtable As String
    Public oknumber As Short
    Public testkind As Byte '0=random \1= sequence
    Public testmode As String
    Public truetime As String
    Public testnum As Short
    Public ret As MsgBoxResult
    ''' <summary>
    ''' These module-level counters are one shared pair for all callers, and as Short they stop at
    ''' 32767.
    ''' </summary>
    Public i, j As Short
    ''' <summary>
    ''' The connections start as Nothing, and the module only declares them. con and ucon are MySQL
    ''' connections and lcon is a SQL Server Compact connection.
    ''' </summary>
    Public con As MySqlConnection
    Public ucon As MySqlConnection
    Public lcon As SqlCeConnection
    Public strSql As String
    Public Const okafter As Short = 3
    Public open_ans_level As Short
    ''' <summary>
    ''' Declared without bounds, so qid stays Nothing until it is given a size with ReDim.
    ''' </summary>
    Public qid(,) As Short
    Public showqid As Byte
    Public testok As Byte
    Public autochecknew As Byte
    Public autologin As Byte
    Public autoshowrate As Byte
    Public autojumptonext As Byte
    Public all_d As Byte
    Public autorndshowopt As Byte
    Public autorandorder As Byte
    ''' <summary>
    ''' exam1 uses rows 0 to maxq+1, which is one row more than answer, question and examrec, each
    ''' of which stops at maxq.
    ''' </summary>
    Public exam1(maxq + 1, 1) As Integer
    Public exam2(maxq + 1) As Single
    Public localDbFirst As Byte
    Public examid As String
    Public examuid As String
    Public exampwd As Short
    Public pic() As String
    Public aging As Byte
    Public showpicid As String

    Public Enum upmode As Integer
        isDirect = 1
        isSaveAs = 2
    End Enum
    Public tmpdir As String
    Public uploadMode As upmode
    Public answer(1, maxq) As String
    Public question(5, maxq) As String
    ''' <summary>
    ''' multiplechance is 0, so AnsMode starts as multiplechance until it is assigned.
    ''' </summary>
    Public Enum answerType As Integer
        onechance = 1
        multiplechance = 0
    End Enum
    Public examrec(2, maxq) As Short
    Public sidKey As String = ""
    Public cidbackup As Short
    Public AnsMode As answerType
    ''' <summary>
    ''' Here and in the next three enums, the 0 member (unKnown, browserall, epaperNull, fbunKnown)
    ''' is the starting value of its mode field.
    ''' </summary>
    Public Enum EditPaperType As Integer
        unKnown = 0
        Create = 1
        SaveAs = 2
        Edit = 3
    End Enum
    Public Form2Mode As EditPaperType

    Public Enum browserType As Integer
        browserall = 0
        browserselected = 1
        restore2DB = 2
    End Enum
    Public QDBmode As browserType

    Public Enum epaperBrowserType As Integer
        epaperNull = 0
        epaperExamResult = 1
        epaperEdit = 2
    End Enum
    Public epaperMode As epaperBrowserType

    Public Enum EditfeedbackType As Integer
        fbunKnown = 0
        fb = 1
        fbEdit = 2
    End Enum
    Public feedbackMode As EditfeedbackType

    Public saveAsCid, saveAsCid2 As Short
    Public saveAsSid As Short

    ''' <summary>
    ''' Only an opening table tag with inline styling, so any HTML built from it must add its own
    ''' rows and the closing tag.
    ''' </summary>
    Public Const tableStyle As String = "<table border='2' style='border-collapse: collapse' cellpadding='2' cellspacing='0' bordercolorlight='#FF0000'>"
    ''' <summary>
    ''' Starts with "(", so it must follow a table name in a CREATE TABLE statement. It defines an
    ''' auto-increment pid key, an indexed score, the question text, five options op1 to op5, a
    ''' six-character ans field, and MyISAM storage with utf8.
    ''' </summary>
    Public Const DBdef As String = "(`pid` mediumint(8) unsigned NOT NULL auto_increment," & _
            " `score` tinyint(3) unsigned NOT NULL default '0'," & _
            " `question` varchar(255) NOT NULL default ''," & _
            " `op1` varchar(255) NOT NULL default ''," & _
            " `op2` varchar(255) NOT NULL default ''," & _
            " `op3` varchar(255) NOT NULL default ''," & _
            " `op4` varchar(255) NOT NULL default ''," & _
            " `op5` varchar(255) NOT NULL default ''," & _
            " `ans` char(6) NOT NULL default ''," & _
            " `uid` char(10) NOT NULL default ''," & _
            " `s_permit` tinyint(1) unsigned NOT NULL default '1'," & _
            " `t_permit` tinyint(1) unsigned NOT NULL default '1'," & _
            " `pic` char(5) NOT NULL default ''," & _
            " PRIMARY KEY (`pid`), INDEX (`score`))" & _
            " ENGINE = MyISAM DEFAULT CHARSET=utf8;"
    Public mysqlConString As String
    Public umysqlConString As String
    Public mdbConString As String
    Public sdfConString As String

    Public isTA As Boolean
    Public TA_Teacher As String
    Public TA_Sid As String
    Public TA_Course As Short
    Public TA_ExamCreate As Boolean
    Public TA_ExamMan As Boolean
    Public TA_ManStu As Boolean
    Public TA_upload As Boolean

    Public ScoreString As String = ""
    Public LocalScoreString As String = ""
    ''' <summary>
    ''' Created at module initialization, so it is never Nothing and holds integer-to-integer
    ''' counts.
    ''' </summary>
    Public dictScoreCount As New Dictionary(Of Integer, Integer)

    ''' <summary>
    ''' Pairs display text with a string key, and neither property validates its value. Neither this
    ''' class nor ComboboxItem overrides ToString.
    ''' </summary>
    Public Class listboxitem
        Private _text As String
        Private _key As String
        Public Property Text() As String
            Set(ByVal value As String)
                _text = value
            End Set
            Get
                Return _text
            End Get
        End Property
        Public Property Key() As String
            Set(ByVal value As String)
                _key = value
            End Set
            Get
                Return _key
            End Get
        End Property
        ''' <summary>
        ''' Both fields are set here, and Text and Key can later change them independently.
        ''' </summary>
        Sub New(ByVal text As String, ByVal key As String)
            _text = text
            _key = key
        End Sub
    End Class

    ''' <summary>
    ''' Same text/key pairing as listboxitem, but the key is an Integer.
    ''' </summary>
    Public Class ComboboxItem
        Private t As String
        Private v As Integer

        Sub New(ByVal Text As String, ByVal Key As Integer)
            t = Text
            v = Key
        End Sub

        Public Property Text() As String
            Get
                Return t
            End Get
            Set(ByVal value As String)
                t = value
            End Set
        End Property

        Public Property Key() As Integer
            Get
                Return v
            End Get
            Set(ByVal value As Integer)
                v = value
            End Set
        End Property
    End Class


End Module
