Module 更新履歴
    ''' <summary>
    ''' Holds notes only. The body has no statements, so calling it does nothing.
    ''' </summary>
    Public Sub Memorandum()
        '     設定愚痴（設定ファイルに [System.Configuration.ApplicationSettingsBase]を継承して[My.Settings] を作成してプログラムから参照する）
        '
        '                                                                    [2023-09-03 追記]
        '        追加した起動パラメーター設定が保存できない（設定が一般的ではないため 保存が 失敗する場合があります。
        '        その場合 プログラムを、アンインストールー＞インストール を すると 保存できます。
    End Sub

End Module
