' Sets up the main form when it loads and handles saving when it closes. On load, the bolt and
' member lists are built first, then used to fill the combo boxes. The form then hides the input
' panels and file-list controls, sets the drawing range, reads the saved settings and builds the
' history menu. Finally it records whether the program was started with command-line arguments. On
' closing, the user is asked about saving only when data has been edited and a data file name is
' set, and the settings are written unless the user cancels.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ' メインフォームのコントロール初期設定、および表示、および終了時の設定

    '------------------------------------------------------------------------------------
    '   フォーム閉じる前処理
    '------------------------------------------------------------------------------------
    Private Sub Form_FormClosing(ByVal sender As Object, _
                ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                Handles Me.FormClosing

        '----- データが表示されていて更新している場合は確認する

        If EditData = True And DataFile <> "" Then
            ' Yes saves the file and adds it to the history before the settings are written; No
            ' skips the save but still writes the settings.
            Dim ret As MsgBoxResult = MsgBox("データが更新されていますが、保存しますか？", _
                        vbYesNoCancel + vbQuestion, "データ保存確認")
            If ret = vbYes Then
                DataFileIO("O", DataFile)                               ' データ保存 Module1
                SetFileHistory(DataFile)                                    ' 履歴ファイル処理
                EditData = False
            ElseIf ret = vbCancel Then
                ' Cancel keeps the program open and returns before IniFileIO, so the settings are
                ' not recorded either. Yes and No both fall through to the settings write.
                e.Cancel = True : Exit Sub                              ' キャンセルは中止
            End If
        End If

        ' Writes the settings with mode "O", the same letter DataFileIO uses for saving; Form_Load
        ' reads them back with "I".
        IniFileIO("O")                                              ' 設定パスを記録 Module1

    End Sub


    '------------------------------------------------------------------------------------
    '   フォーム生成時処理
    '------------------------------------------------------------------------------------
    Private Sub Form_Load(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim j As Short

        ' These lists must be filled before the combo boxes below, which read BoltKyoudoList,
        ' BoltList and their counts.
        Set_BoltList()                                              ' ボルトリストのデータ設定
        Set_BoltKyoudoList()
        Set_MemList()

        SelectColBaseIndex = 0                                      ' 初期時の状態
        DataPath = My.Application.Info.DirectoryPath                ' 初期のデータパス設定
        DataFile = ""                                               ' 初期データファイル
        Pict.Visible = False

        '----- 規定数値を入れるパネルを非表示

        GroupBox1.Visible = False
        GroupBox2.Visible = False
        GroupBox3.Visible = False
        GroupBox4.Visible = False
        GroupBox5.Visible = False

        '----- ファイルリストの設定

        DataLst = GetControlArrayByName(Me, "DataLst")
        ' Every control found by the name "DataLst" is hidden and shares the single Datalst_Click
        ' handler, so that handler must work out which entry was clicked from its sender.
        For i = 0 To DataLst.Length - 1                             ' ファイルリスト
            DataLst(i).Visible = False

            ' ファイルクリックイベントの設定
            AddHandler DataLst(i).Click, AddressOf Datalst_Click
        Next

        '----- コンボ初期設定

        With ComboBox1                                  ' 強度区分 ModuleControl
            .Items.Clear()
            ' The lists are indexed from 1, and each item stores its index j as its value, so a
            ' selection maps straight back to BoltKyoudoList(j); a count of zero leaves the combo
            ' empty.
            For j = 1 To BoltKyoudoListNum
                .Items.Add(New ModuleControl.ItemData( _
                                BoltKyoudoList(j).Name, j))
            Next
        End With

        With ComboBox2
            .Items.Clear()
            ' The values 1 and 2, not the captions, tell the two strength bases apart.
            .Items.Add(New ModuleControl.ItemData("破断強度", 1))
            .Items.Add(New ModuleControl.ItemData("降伏強度の1.2倍", 2))
        End With

        With ComboBox3                                  ' ボルト
            .Items.Clear()
            For j = 1 To BoltListNum
                .Items.Add(New ModuleControl.ItemData( _
                                BoltList(j).Name, j))
            Next
        End With

        ComboBox7.Items.Clear()

        With ComboBox6
            .Items.Clear()

            ' Each item's value equals the number it shows; for example, "24" carries 24.
            .Items.Add(New ModuleControl.ItemData("18", 18))
            .Items.Add(New ModuleControl.ItemData("21", 21))
            .Items.Add(New ModuleControl.ItemData("24", 24))
            .Items.Add(New ModuleControl.ItemData("27", 27))
            .Items.Add(New ModuleControl.ItemData("30", 30))
            .Items.Add(New ModuleControl.ItemData("33", 33))
            .Items.Add(New ModuleControl.ItemData("36", 36))
            .Items.Add(New ModuleControl.ItemData("39", 39))
            .Items.Add(New ModuleControl.ItemData("42", 42))
        End With

        '----- コントロール表示

        Set_ControlEnabled()

        '----- 描画範囲設定

        Scale_xMin = -1000.0                                       ' 描画範囲 ModuleDraw
        Scale_xMax = 1000.0
        Scale_yMin = -900.0
        Scale_yMax = 1800.0
        ' The y bounds are passed as yMax and then yMin, so the top of the picture is 1800 and the
        ' bottom is -900.
        Pict.ZoomScale(Scale_xMin, Scale_yMax, Scale_xMax, Scale_yMin)

        '----- データパスとデータファイルクリア

        DataFile = ""                                              ' ファイル消去
        ' The path and file are reset again after setup, just before IniFileIO reads the settings.
        DataPath = My.Application.Info.DirectoryPath               ' つねに起動場所とする

        '----- 初期設定

        IniFileIO("I")                  ' インサートファイル取得　Module1

        ' Runs only after IniFileIO("I") has read the settings.
        SetFileHistoryMenu()            ' 履歴ファイルリスト作成

        '----- コマンドライン処理

        If System.Environment.GetCommandLineArgs.Length > 1 Then
            ' GetCommandLineArgs puts the program path at index 0, so a length of 2 or more means
            ' at least one real argument was given.
            FirstStepProcess = True             ' コマンドライン処理対象
        Else
            FirstStepProcess = False
        End If

    End Sub

End Class
