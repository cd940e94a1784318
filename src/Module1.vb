' Holds the program's shared data (project details, column-base records and member and bolt lists)
' in module-level arrays, and moves it between memory and disk. DataFileIO reads or writes a
' binary file that starts with a header. From byte 31 the header holds an offset table pointing at
' the project block, the column-base count and records, and the member list. Saving writes that
' header twice, so that offsets known only after the records are written end up in it. Files
' stamped version 1 or lower are read through ColbaseDataType_V1 and converted. IniFileIO and
' SetFileHistory keep the data folder and a recent-file list.
Imports System.IO

Module Module1

    'Data
    Public ProjectData As ProjectDataType
    ''' <summary>
    ''' Count of used ColBase entries; DataFileIO fills and writes indices 1 to ColBaseNum and
    ''' leaves slot 0 untouched.
    ''' </summary>
    Public ColBaseNum As Integer
    Public ColBase() As ColbaseDataType
    ''' <summary>
    ''' Count of used MemList entries, kept from index 1 like ColBase.
    ''' </summary>
    Public MemListNum As Integer
    Public MemList() As MemList_type
    Public BoltListNum As Short
    Public BoltList() As BoltList_type
    Public BoltKyoudoListNum As Short
    Public BoltKyoudoList() As BoltKyoudo_Type

    ''' <summary>
    ''' Y and a are arrays, so copying this structure by assignment shares them; Clone gives the
    ''' copy its own arrays.
    ''' </summary>
    Structure Bolt_Type
        Dim Index As Integer         '通し番号
        Dim Name As String              'ﾌｧｲﾙ名
        Dim Fai As Short
        Dim KyoudoIndex As Short        '強度種類ﾃｰﾌﾞﾙのｲﾝﾃﾞｯｸｽ
        Dim SekkeiKyoudo As Short
        Dim Pattern As Short            '0:La=50、Le=20 1:La,Le=50
        Dim la As Single
        Dim X As Single
        Dim Y() As Single          'n行目のピッチ
        Dim a() As Single
        Dim D As Single
        Dim D_PosY As Integer
        Dim T_Num As Integer     'n行目の行数
        ''' <summary>
        ''' ReDim Preserve keeps any existing Y and a values while ensuring four slots (0 to 3);
        ''' T_Num is not touched.
        ''' </summary>
        Sub Initialize()
            Index = 0 : Name = "" : Fai = 0 : KyoudoIndex = 0 : SekkeiKyoudo = 0 : la = 0 : X = 0 : D = 0 : D_PosY = 0 : Pattern = 0
            ReDim Preserve Y(0 To 3) : ReDim Preserve a(0 To 3)
        End Sub
        Function Clone() As Bolt_Type
            ' MemberwiseClone copies value fields, but Y and a would still point at the original
            ' arrays, so they are cloned next.
            Dim bolt As Bolt_Type = CType(Me.MemberwiseClone(), Bolt_Type)
            If Y IsNot Nothing Then bolt.Y = CType(Y.Clone(), Single())
            If a IsNot Nothing Then bolt.a = CType(a.Clone(), Single())
            Return bolt
        End Function
    End Structure
    Structure RC_Type   'RCのパラメータ
        Dim B As Single    'Bolt
        Dim FC As Integer    'Bolt
        Sub Initialize()
            B = 0 : FC = 0
        End Sub
        Function Clone() As RC_Type
            Dim rc As RC_Type
            rc.B = B : rc.FC = FC
            Return rc
        End Function
    End Structure
    Structure BasePL_Type 'BasePLのパラメータ
        Dim B As Single
        Dim D As Single
        Dim T As Single  'PL
        Sub Initialize()
            B = 0 : D = 0 : T = 0
        End Sub
        Function Clone() As BasePL_Type
            Dim pl As BasePL_Type
            pl.B = B : pl.D = D : pl.T = T
            Return pl
        End Function
    End Structure
    Structure Result_Type
        Dim A_D As Single            '-----アンカー検定
        Dim A_Le1 As Single
        Dim A_Yoyu As Single
        Dim A_OK As Boolean

        Dim C_s As Single    '-----コンクリート検定
        Dim C_Ae As Single
        Dim C_F As Single
        Dim C_AcN As Integer
        Dim C_Ac() As Double
        Dim C_AcTotal As Double
        Dim C_AeFu As Double
        Dim C_Yoyu As Double
        Dim C_OK As Boolean

        Dim S_lad As Single            '-----継ぎ手直径他
        Dim S_laMax As Single
        Dim S_Kiseihin As Boolean


        Sub Initialize()
            A_D = 0 : A_Le1 = 0 : A_Yoyu = 0 : A_OK = False
            ' ReDim without Preserve gives C_Ac a fresh zeroed array of 101 elements (0 to 100) on
            ' each call.
            C_s = 0 : C_Ae = 0 : C_F = 0 : C_AcN = 0 : ReDim C_Ac(0 To 100) : C_AcTotal = 0 : C_AeFu = 0 : C_Yoyu = 0 : C_OK = False
            S_lad = 0 : S_laMax = 0 : S_Kiseihin = False
        End Sub
        Function Clone() As Result_Type
            Dim result As Result_Type = CType(Me.MemberwiseClone(), Result_Type)
            If C_Ac IsNot Nothing Then result.C_Ac = CType(C_Ac.Clone(), Double())
            Return result
        End Function
    End Structure
    Structure ColbaseDataType
        Dim Index As Integer         '通し番号
        Dim Name As String              'ﾌｧｲﾙ名
        Dim ColType As Short
        Dim ColIndex As Integer
        Dim KisoType As Short
        Dim KisoB As Single
        Dim KisoB1 As Single
        Dim KisoB2 As Single
        Dim Bolt As Bolt_Type
        Dim RC As RC_Type
        Dim BasePL As BasePL_Type
        Dim Result As Result_Type

        ''' <summary>
        ''' Kiso fields are left as they were; Convert_ColBase_V1 sets them to 0 itself after
        ''' calling this.
        ''' </summary>
        Sub Initialize()
            Index = 0 : Name = "" : ColType = 0 : ColIndex = 0
            Bolt.Initialize() : RC.Initialize() : BasePL.Initialize() : Result.Initialize()
        End Sub
        Function Clone() As ColbaseDataType
            ' RC and BasePL hold only value fields, so assignment already copies them, while Bolt
            ' and Result carry arrays and need their own Clone.
            Dim ColBase As ColbaseDataType = CType(Me.MemberwiseClone(), ColbaseDataType)
            ColBase.Bolt = Bolt.Clone()
            ColBase.RC = RC
            ColBase.BasePL = BasePL
            ColBase.Result = Result.Clone()
            Return (ColBase)
        End Function
        Public Overrides Function ToString() As String
            Return (Name)
        End Function
    End Structure

    ''' <summary>
    ''' Column-base layout without the Kiso fields, read by DataFileIO from files whose version
    ''' value is 1 or less; its field order must match those files for FileGet to read them.
    ''' </summary>
    Structure ColbaseDataType_V1
        Dim Index As Integer         '通し番号
        Dim Name As String              'ﾌｧｲﾙ名
        Dim ColType As Short
        Dim ColIndex As Integer

        Dim Bolt As Bolt_Type
        Dim RC As RC_Type
        Dim BasePL As BasePL_Type
        Dim Result As Result_Type

        Sub Initialize()
            Index = 0 : Name = "" : ColType = 0 : ColIndex = 0
            Bolt.Initialize() : RC.Initialize() : BasePL.Initialize() : Result.Initialize()
        End Sub
        Function Clone() As ColbaseDataType_V1
            Dim ColBase As ColbaseDataType_V1 = CType(Me.MemberwiseClone(), ColbaseDataType_V1)
            ColBase.Bolt = Bolt.Clone()
            ColBase.RC = RC
            ColBase.BasePL = BasePL
            ColBase.Result = Result.Clone()
            Return (ColBase)
        End Function
        Public Overrides Function ToString() As String
            Return (Name)
        End Function
    End Structure

    Structure MemList_type   'Member間の関係情報
        Dim Index As Integer
        Dim Type As Short
        Dim D As Single
        Dim B As Single
        Dim H As Single
        Dim Tw As Single
        Dim Tf As Single
        Dim T As Single
        Dim R As Single
        Dim Name As String              'ﾌｧｲﾙ名
        Function Clone() As MemList_type
            ' All fields are numbers or an immutable String, so a memberwise copy is independent
            ' of the original.
            Return (CType(Me.MemberwiseClone(), MemList_type))
        End Function
        Public Overrides Function ToString() As String
            Return (Name)
        End Function
    End Structure

    Structure BoltList_type
        Dim Seq As Integer
        Dim Index As Integer
        Dim Name As String
        Dim d As Single 'ﾎﾞﾙﾄの径
        Dim Ae As Single   'ねじ断面積
        Dim s As Single     'ボルト間隔
        Dim la() As Single   '片側定着長さ
        Sub Initialize()
            ' ReDim without Preserve replaces la with a new zeroed three-element array (0 to 2).
            ReDim la(0 To 2)
        End Sub
        Function Clone() As BoltList_type
            Dim bolts As BoltList_type = CType(Me.MemberwiseClone(), BoltList_type)   ' 浅いコピーを作成する。
            If la IsNot Nothing Then bolts.la = CType(la.Clone(), Single())   ' 参照型複製
            Return bolts
        End Function
        Public Overrides Function ToString() As String
            Return (Name)
        End Function
    End Structure
    Structure BoltKyoudo_Type
        Dim Index As Integer
        Dim Name As String
        Dim F As Single        '降伏応力
        Dim Fu As Single       '最大強度
        Public Overrides Function ToString() As String
            Return (Name)
        End Function
    End Structure
    Structure ProjectDataType
        Dim Code As String       '工事コード
        Dim Name As String       '工事名
        Dim Address As String    '工事場所
        Dim Kenchiku As String   '建築
        Dim Sekkou As String     '施工
        Dim Sekkei As String     '設計
        Dim DateD1 As String    '設計年月日
        Dim DateD2 As String    '製図年月日
        Dim DateD3 As String    'チェック年月日
    End Structure

    'File
    Public EditData As Boolean
    Public DataFile, DataPath As String
    Public hisFileListNum As Integer
    Public hisFileList() As String
    ''' <summary>
    ''' IO = "I" loads FileName into the module data, and any other value saves the module data to
    ''' it. Header: a version Single at byte 11, an Integer at 21, then from 31 a 101-element
    ''' Integer table where element 1 locates the project block, 10 the column-base count and 20 the
    ''' member-list count. Returns True on completion; bad offsets or counts raise
    ''' InvalidDataException instead.
    ''' </summary>
    Function DataFileIO(ByVal IO As String, ByVal FileName As String) As Boolean
        Dim I, J As Integer
        Dim Dat(0 To 100) As Integer
        Dim Dat1 As Single
        Dim Dat2 As Integer
        Dim col_baseDataV1 As ColbaseDataType_V1
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Saves are always stamped version 2; on load the value read at byte 11 replaces it.
        Dat1 = 2.0
        Dat2 = 0
        If IO = "I" Then
            J = FreeFile()
            FileOpen(J, FileName, OpenMode.Binary)
            FileGet(J, Dat1, 11)
            FileGet(J, Dat2, 21)
            ' Every offset taken from this table is checked against the file length before FileGet
            ' jumps to it.
            FileGet(J, Dat, 31)

            CheckFileValue(J, Dat(1), 1)
            FileGet(J, ProjectData, Dat(1))
            CheckFileValue(J, Dat(10), 1)
            FileGet(J, ColBaseNum, Dat(10))
            ' The count may be 0 for an empty list but not larger than the file length, which
            ' bounds the ReDim below.
            CheckFileValue(J, ColBaseNum, 0)
            ReDim ColBase(ColBaseNum)
            ' Records follow the count back to back and are read sequentially, so each structure's
            ' layout must match exactly what was written.
            For I = 1 To ColBaseNum
                If Dat1 <= 1 Then
                    FileGet(J, col_baseDataV1)
                    Convert_ColBase_V1(I, col_baseDataV1)
                Else
                    FileGet(J, ColBase(I))
                End If
                With ColBase(I).Bolt
                    ' Ensures a has four elements: a missing or shorter array grows to 0 to 3
                    ' keeping its values, and a(3) copies a(1); e.g. {5, 8, 2} becomes {5, 8, 2,
                    ' 8}.
                    If .a Is Nothing OrElse .a.Length < 4 Then
                        ReDim Preserve .a(0 To 3) : .a(3) = .a(1)
                    End If
                End With
            Next I
            ' A zero offset skips the member list entirely, leaving MemListNum and MemList as they
            ' were before the load.
            If Dat(20) > 0 Then
                CheckFileValue(J, Dat(20), 1)
                FileGet(J, MemListNum, Dat(20))
                CheckFileValue(J, MemListNum, 0)
                ReDim MemList(MemListNum)
                For I = 1 To MemListNum
                    FileGet(J, MemList(I))
                Next
            End If

            FileClose(J)
        Else
            J = FreeFile()
            FileOpen(J, FileName, OpenMode.Binary)
            FilePut(J, Dat1, 11)
            FilePut(J, Dat2, 21)
            ' This first header write reserves the space while Dat is still all zero; the real
            ' positions are collected into Dat as the blocks are written.
            FilePut(J, Dat, 31)

            ' Seek gives the next byte position, which is recorded in Dat so the loader can jump
            ' straight to each block.
            Dat(1) = Seek(J) : FilePut(J, ProjectData, Dat(1))
            Dat(10) = Seek(J) : FilePut(J, ColBaseNum, Dat(10))
            For I = 1 To ColBaseNum
                FilePut(J, ColBase(I))
            Next
            Dat(20) = Seek(J) : FilePut(J, MemListNum, Dat(20))
            For I = 1 To MemListNum
                FilePut(J, MemList(I))
            Next

            ' Rewrites the header now that Dat holds the real offsets; left at zero, Dat(1) would
            ' fail CheckFileValue on load.
            FilePut(J, Dat1, 11)
            FilePut(J, Dat2, 21)
            FilePut(J, Dat, 31)
            FileClose(J)
        End If
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Return (True)
    End Function
    ''' <summary>
    ''' Rejects an offset or count below MinValue or beyond the file length. It closes the file and
    ''' restores the cursor before throwing, because the exception skips DataFileIO's own cleanup.
    ''' </summary>
    Private Sub CheckFileValue(ByVal FileNum As Integer, ByVal Value As Integer, ByVal MinValue As Integer)
        If Value < MinValue OrElse Value > LOF(FileNum) Then
            FileClose(FileNum)
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Throw New InvalidDataException("Invalid data file value: " & Value.ToString())
        End If
    End Sub
    Function Convert_ColBase_V1(ByVal I As Integer, ByVal ColBase_V1 As ColbaseDataType_V1)
        Try
            ColBase(I).Initialize()
            With ColBase(I)
                .Index = ColBase_V1.Index
                .Name = ColBase_V1.Name
                .ColType = ColBase_V1.ColType
                .ColIndex = ColBase_V1.ColIndex : .KisoType = 0 : .KisoB = 0 : .KisoB1 = 0 : .KisoB2 = 0
                .Bolt = ColBase_V1.Bolt.Clone()
                .RC = ColBase_V1.RC
                .BasePL = ColBase_V1.BasePL
                .Result = ColBase_V1.Result.Clone()
            End With
            Return (True)
        Catch ex As Exception
            MsgBox("ConvertError " & ex.Message, MsgBoxStyle.Exclamation, "ConvertError " & "Ver1.00→Ver2.00")
            Return (False)
        End Try
    End Function
    Sub IniFileIO(ByVal io As String)
        ' io = "I" reads the data folder and file history from GNTK.INI in the application folder;
        ' any other value writes them back.
        Dim cls As New ClsIni(My.Application.Info.DirectoryPath & "\GNTK.INI")

        If io = "I" Then
            DataPath = cls.GetProfileString("Path", "Data", "")
            If DataPath.Trim = "" Then
                ' A blank setting falls back to a PckData folder under the user's documents
                ' folder.
                DataPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\PckData"
            End If

            Dim i As Short
            Dim s As String
            s = cls.GetProfileString("FileList", "FileListNum", "0")
            ' Integer.Parse throws if the stored count is not a number.
            hisFileListNum = Integer.Parse(s)
            ReDim hisFileList(hisFileListNum)
            i = 0
            ' Keeps only entries whose file still exists, packed from slot 1; e.g. a count of 3
            ' with the second file missing leaves the first and third in slots 1 and 2 and a count
            ' of 2, while the array keeps 4 slots.
            For iList As Integer = 1 To hisFileListNum
                s = cls.GetProfileString("FileList", "FileList" & iList.ToString(), "")
                If File.Exists(s) Then
                    i += 1
                    hisFileList(i) = s
                End If
            Next
            hisFileListNum = i
        Else
            cls.WriteProfileString("Path", "Data", DataPath)
            cls.WriteProfileString("FileList", "FileListNum", hisFileListNum.ToString())
            For iList As Integer = 1 To hisFileListNum
                cls.WriteProfileString("FileList", "FileList" & iList.ToString(), hisFileList(iList))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Adds F to the history, or moves it if already present (compared case-insensitively) rather
    ''' than adding a duplicate, and returns the new count. A new name goes at the end, not the
    ''' front.
    ''' </summary>
    Function SetFileHistory(ByVal F As String) As Integer
        For i As Integer = 1 To hisFileListNum
            If F.ToUpper = hisFileList(i).ToUpper Then
                ' Clearing F marks it as found so it is not appended below.
                F = ""
                ' Passes pairs (i, i-1) down to (2, 1) to Swap, so with an exchanging Swap the
                ' match reaches slot 1 and those ahead of it shift back one; e.g. A, B, C with C
                ' gives C, A, B.
                For i2 As Integer = i To 2 Step -1
                    Swap(hisFileList(i2), hisFileList(i2 - 1))
                Next
                Exit For
            End If
        Next
        If F <> "" Then
            hisFileListNum += 1
            ReDim Preserve hisFileList(hisFileListNum)
            hisFileList(hisFileListNum) = F
        End If
        Return (hisFileListNum)
    End Function

End Module
