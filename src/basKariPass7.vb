''' <summary>
''' Shared licence state: frmKariPass7 takes the trial length from intFreeDay, opens strMemberHP,
''' and sets intUserComplet to 0 when the trial is chosen.
''' </summary>
Module basKariPass7

    '試用・ライセンス ************************************************************************
    Public intFreeDay As Integer = 0          '試用できる日数
    Public strProductID1 As String = ""
    Public strProductID2 As String = ""
    Public intPassHoushiki As Integer = 0
    Public strMemberHP As String = ""         '購入・登録のページ
    Public intUserComplet As Integer = -1     '-1: 使用不可 0: 試用中 1: 登録済み

End Module
