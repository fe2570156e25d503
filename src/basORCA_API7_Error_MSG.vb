''' <summary>
''' Turns result codes from ORCA API calls into Japanese display messages, with one function for
''' patient-registration requests and one for clinical-department requests. The two functions share
''' no state. Each one starts with an empty result and leaves it empty when the code is empty.
''' Otherwise it walks an If/ElseIf chain of exact string comparisons and falls back to "その他エラー"
''' followed by the raw code. An empty return therefore means no code was supplied, and any
''' non-empty return is text meant for the user.
''' </summary>
Module basORCA_API7_Error_MSG

    '■ ORCA APIのレスポンスエラーの場合、エラーメッセージを返すコード
#Region "患者登録のCodeチェック"
    ''' <summary>
    ''' Turns a patient-registration API result code into a Japanese message. An empty code gives an
    ''' empty string. A code not listed gives "その他エラー" with the code appended. Length is read first,
    ''' so a Nothing argument throws.
    ''' </summary>
    Public Function Get_Error_Code_Kanjya(strWWCode As String) As String
        ' Assigning to the function name sets its return value. This default survives only when
        ' the length test below fails, because every branch of the chain assigns a new value.
        Get_Error_Code_Kanjya = ""

        ' An empty code means no error, so the default empty result is kept.
        If strWWCode.Length > 0 Then
            ' Codes are matched as exact two-character strings, so "1" does not match "01".
            If strWWCode = "01" Then
                ' Codes 01 to 05 report required fields that were not set. The unlisted codes 06
                ' to 09 reach the Else branch, so "07" returns "その他エラー07".
                Get_Error_Code_Kanjya = "患者番号未設定"
            ElseIf strWWCode = "02" Then
                Get_Error_Code_Kanjya = "患者氏名未設定"
            ElseIf strWWCode = "03" Then
                Get_Error_Code_Kanjya = "患者カナ氏名未設定"
            ElseIf strWWCode = "04" Then
                Get_Error_Code_Kanjya = "生年月日未設定"
            ElseIf strWWCode = "05" Then
                Get_Error_Code_Kanjya = "性別未設定"
            ElseIf strWWCode = "10" Then
                ' Codes 10 to 18 cover patient-number and input-format checks. Code 19 is not
                ' listed, so it returns "その他エラー19".
                Get_Error_Code_Kanjya = "該当患者番号なし"
            ElseIf strWWCode = "11" Then
                Get_Error_Code_Kanjya = "患者番号の自動採番はできません"
            ElseIf strWWCode = "12" Then
                Get_Error_Code_Kanjya = "患者番号構成誤り"
            ElseIf strWWCode = "13" Then
                Get_Error_Code_Kanjya = "患者番号登録済み"
            ElseIf strWWCode = "14" Then
                Get_Error_Code_Kanjya = "漢字氏名は全角で入力して下さい"
            ElseIf strWWCode = "15" Then
                Get_Error_Code_Kanjya = "カナ氏名は全角で入力して下さい"
            ElseIf strWWCode = "16" Then
                Get_Error_Code_Kanjya = "性別は１：男２：女で入力して下さい"
            ElseIf strWWCode = "17" Then
                Get_Error_Code_Kanjya = "生年月日暦日エラー"
            ElseIf strWWCode = "18" Then
                Get_Error_Code_Kanjya = "患者番号採番エラー"
            ElseIf strWWCode = "20" Then
                ' Codes 20 to 33 are field-level validation failures. The codes from 34 to 38 are
                ' absent and fall through to the generic message.
                Get_Error_Code_Kanjya = "郵便番号エラー"
            ElseIf strWWCode = "21" Then
                Get_Error_Code_Kanjya = "勤務先郵便番号エラー"
            ElseIf strWWCode = "22" Then
                Get_Error_Code_Kanjya = "自宅電話番号エラー"
            ElseIf strWWCode = "23" Then
                Get_Error_Code_Kanjya = "連絡先電話番号エラー"
            ElseIf strWWCode = "24" Then
                Get_Error_Code_Kanjya = "勤務先電話番号エラー"
            ElseIf strWWCode = "25" Then
                Get_Error_Code_Kanjya = "携帯電話番号エラー"
            ElseIf strWWCode = "26" Then
                Get_Error_Code_Kanjya = "FAX番号エラー"
            ElseIf strWWCode = "27" Then
                Get_Error_Code_Kanjya = "電子メールアドレスエラー"
            ElseIf strWWCode = "28" Then
                Get_Error_Code_Kanjya = "職業エラー"
            ElseIf strWWCode = "29" Then
                Get_Error_Code_Kanjya = "禁忌全角エラー"
            ElseIf strWWCode = "30" Then
                Get_Error_Code_Kanjya = "アレルギー全角エラー"
            ElseIf strWWCode = "31" Then
                Get_Error_Code_Kanjya = "感染症全角エラー"
            ElseIf strWWCode = "32" Then
                Get_Error_Code_Kanjya = "記号全角エラー"
            ElseIf strWWCode = "33" Then
                Get_Error_Code_Kanjya = "番号全角エラー"
            ElseIf strWWCode = "39" Then
                ' Codes 39 to 43 form the last registration group before the update codes that
                ' start at 50. Codes 44 to 49 fall through.
                Get_Error_Code_Kanjya = "労災・自賠責保険は登録できません"
            ElseIf strWWCode = "40" Then
                Get_Error_Code_Kanjya = "患者番号採番ができません"
            ElseIf strWWCode = "41" Then
                Get_Error_Code_Kanjya = "システム管理更新エラー"
            ElseIf strWWCode = "42" Then
                Get_Error_Code_Kanjya = "患者番号登録エラー"
            ElseIf strWWCode = "43" Then
                Get_Error_Code_Kanjya = "患者番号登録済みエラー"
                '　更新(E)
            ElseIf strWWCode = "50" Then
                Get_Error_Code_Kanjya = "患者登録内容が一致しません。更新できません"
            ElseIf strWWCode = "51" Then
                Get_Error_Code_Kanjya = "患者情報更新エラー"
            ElseIf strWWCode = "52" Then
                Get_Error_Code_Kanjya = "旧姓履歴登録エラー"
            ElseIf strWWCode = "53" Then
                Get_Error_Code_Kanjya = "更新区分エラー"
                '　公費削除（C)
            ElseIf strWWCode = "60" Then
                ' Codes 50, 60 and 81 return almost the same text, which differs only in the final
                ' verb. A caller that must tell these cases apart should test the code rather than
                ' the returned message.
                Get_Error_Code_Kanjya = "患者登録内容が一致しません。処理できません"
            ElseIf strWWCode = "61" Then
                Get_Error_Code_Kanjya = "保険・公費の設定がありません"
            ElseIf strWWCode = "62" Then
                Get_Error_Code_Kanjya = "同じ内容の保険が登録済みです。処理できません"
            ElseIf strWWCode = "63" Then
                Get_Error_Code_Kanjya = "「公費種類番号」　「公費名称」　同じ内容の公費があります。処理できません"
                '　患者削除（D)
            ElseIf strWWCode = "81" Then
                Get_Error_Code_Kanjya = "患者登録内容が一致しません。削除できません"
            ElseIf strWWCode = "82" Then
                Get_Error_Code_Kanjya = "患者情報以外のデータが登録済みです。削除できません"
            ElseIf strWWCode = "83" Then
                Get_Error_Code_Kanjya = "削除処理エラー"
                '　その他エラー
            ElseIf strWWCode = "89" Then
                ' Code 89 has no descriptive text. Its message only repeats the number in
                ' full-width digits.
                Get_Error_Code_Kanjya = "エラー８９"
            ElseIf strWWCode = "90" Then
                ' Codes 90 to 99 are general request or session problems and are not tied to a
                ' single patient field.
                Get_Error_Code_Kanjya = "他端末使用中"
            ElseIf strWWCode = "91" Then
                Get_Error_Code_Kanjya = "処理区分未設定"
            ElseIf strWWCode = "97" Then
                Get_Error_Code_Kanjya = "送信内容に誤りがあります"
            ElseIf strWWCode = "98" Then
                Get_Error_Code_Kanjya = "送信内容の読込ができませんでした"
            ElseIf strWWCode = "99" Then
                Get_Error_Code_Kanjya = "ユーザID未登録"
                '　その他エラー
            ElseIf strWWCode = "H1" Then
                ' The letter-prefixed codes H1, P1 and P2 carry their own code inside the message
                ' text. Most numeric codes do not.
                Get_Error_Code_Kanjya = "患者保険・公費に関するエラーH1"
            ElseIf strWWCode = "P1" Then
                Get_Error_Code_Kanjya = "患者基本情報に関するエラーP1"
            ElseIf strWWCode = "P2" Then
                Get_Error_Code_Kanjya = "患者保険・公費に関するエラーP2"
                '　ワーニング
            ElseIf strWWCode = "K0" Then
                ' The K codes are warnings, but they return non-empty text exactly like errors do.
                ' The return value alone cannot tell a warning from a failure.
                Get_Error_Code_Kanjya = "同一患者の登録があります"
            ElseIf strWWCode = "K1" Then
                Get_Error_Code_Kanjya = "自動採番の患者番号が最大値です"
            ElseIf strWWCode = "K2" Then
                ' The trailing space is part of the returned text.
                Get_Error_Code_Kanjya = "郵便番号は存在しませんK2 "
            ElseIf strWWCode = "K3" Then
                Get_Error_Code_Kanjya = "保険の種類を変更しました"
            ElseIf strWWCode = "K4" Then
                ' K4 is the last listed code. Any other non-empty string, including lowercase
                ' forms such as "k4", reaches the Else branch.
                Get_Error_Code_Kanjya = "保険組合せが２０件以上存在します"
            Else
                ' For an unlisted code the raw code is appended, e.g. "77" gives "その他エラー77".
                Get_Error_Code_Kanjya = "その他エラー" & strWWCode
            End If
        End If

    End Function
#End Region

#Region "診療科の場合"
    ''' <summary>
    ''' Same rules as Get_Error_Code_Kanjya, but only 01 to 03 are known; every other non-empty code
    ''' gives "その他エラー" plus the code.
    ''' </summary>
    Public Function Get_Error_Code_Shinryo(strWWCode As String) As String

        ' As in Get_Error_Code_Kanjya, this empty default is returned only for an empty code.
        Get_Error_Code_Shinryo = ""

        ' Length is read before any comparison, so a Nothing argument throws here instead of
        ' returning a message.
        If strWWCode.Length > 0 Then
            If strWWCode = "01" Then
                ' This text matches code "01" in Get_Error_Code_Kanjya, so the same message can
                ' come from either request type.
                Get_Error_Code_Shinryo = "患者番号未設定"
            ElseIf strWWCode = "02" Then
                Get_Error_Code_Shinryo = "診療科未設定"
            ElseIf strWWCode = "03" Then
                Get_Error_Code_Shinryo = "ドクター未設定"
            Else
                ' A code that has a message in Get_Error_Code_Kanjya, such as "10", returns
                ' "その他エラー10" here. The caller must pick the function that matches the API request
                ' that produced the code.
                Get_Error_Code_Shinryo = "その他エラー" & strWWCode
            End If
        End If

    End Function
#End Region

End Module
