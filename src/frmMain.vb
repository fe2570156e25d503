''' <summary>
''' At load, the form runs a license dialog unless the command line carries a marker, then loads ini
''' and API connection settings and, when a command-line argument remains, exports that patient
''' automatically. Patient_Out_Start calls ORCA_API_Get_PatientInfo_Cloud2, reads the result code
''' and message from the response text, and fills strOutData. Put_OutFile then writes strOutData to
''' a text file in the configured folder. After the export, Timer1 is enabled and its tick closes
''' the form, so a command-line run ends by itself. The menus open settings, about, manual and
''' update screens.
''' </summary>
Public Class frmMain
    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click

        Me.Close()

    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim intRtn As Integer

        Try
            intFreeDay = 14
            strProductID1 = "K"
            strProductID2 = "Q"
            intPassHoushiki = 1
            strMemberHP = "http://www.vendor.example/pass/member_orca_patientget_cloud.htm"


            strCommandLine = Get_CommandLine()
            ' If the marker is present, use counts as licensed and the marker is stripped so only
            ' the patient code remains. Otherwise frmKariPass7 sets intUserComplet.
            If ((strCommandLine.Length > 0) AndAlso (strCommandLine.IndexOf("Debug55") >= 0)) Then
                intUserComplet = 1
                strCommandLine = strCommandLine.Replace("Debug55", "")
            Else
                Dim frmKariPass7 As New frmKariPass7
                frmKariPass7.ShowInTaskbar = False
                frmKariPass7.ShowDialog(Me)
                frmKariPass7.Dispose()
            End If
            ' A value of -1 means use was not granted, and End stops the application at once
            ' without the normal form closing.
            If intUserComplet = -1 Then
                End
            End If


            intRtn = Get_Sys()

            intRtn = Get_Sys_ORCAAPI()

            intRtn = Get_Sys_ORCAAPI_Cloud()

            ' A value of 0 means trial use and is shown in the title.
            If intUserComplet = 0 Then
                Me.Text = Me.Text & " - 試用中"
            End If

            ' The manual menu item is enabled only when manual.pdf exists beside the executable.
            mnuHelpManual.Enabled = System.IO.File.Exists(Get_AppPath2() & "\manual.pdf")

            ' An empty host means no connection settings exist yet, so the settings dialog opens
            ' before any lookup.
            If strORCA_HOST.Length = 0 Then
                MessageBox.Show("ORCAの接続設定を行って下さい。", "初回起動", MessageBoxButtons.OK, MessageBoxIcon.Information)
                frmOption_ORCA_API.ShowDialog(Me)
            End If

            ' Without an argument, no export runs and the form waits for menu use.
            If strCommandLine.Length > 0 Then
                intRtn = Patient_Out_Start()
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub mnuFileEnd_Click(sender As Object, e As EventArgs) Handles mnuFileEnd.Click
        Me.Close()
    End Sub

    Private Sub mnuHelpAbout_Click(sender As Object, e As EventArgs) Handles mnuHelpAbout.Click
        Dim frmDialog As New frmAbout2
        frmDialog.ShowInTaskbar = False
        frmDialog.ShowDialog(Me)
        frmDialog.Dispose()
    End Sub

    Private Sub mnuHelpManual_Click(sender As Object, e As EventArgs) Handles mnuHelpManual.Click
        System.Diagnostics.Process.Start(Get_AppPath2() & "\manual.pdf")
    End Sub

    Private Sub mnuHelpVerUp_Click(sender As Object, e As EventArgs) Handles mnuHelpVerUp.Click
        Dim intRtn As Integer = 0

        strUpdateURL = "http://www.vendor.example/update/ORCA_PatientGet_Cloud.html"
        intRtn = Auto_Update7(1)

    End Sub

    Private Sub mnuToolOption_Click(sender As Object, e As EventArgs) Handles mnuToolOption.Click
        Dim frmDialog As New frmOption
        frmDialog.ShowInTaskbar = False
        frmDialog.ShowDialog(Me)
        frmDialog.Dispose()
    End Sub

    Private Sub mnuToolORCA_Click(sender As Object, e As EventArgs) Handles mnuToolORCA.Click

        Dim frmDialog As New frmOption_ORCA_API

        Try
            frmDialog.ShowInTaskbar = False
            frmDialog.ShowDialog(Me)
            frmDialog.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer is disabled first so the tick acts once. Only Patient_Out_Start enables it.
        Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Function Patient_Out_Start() As Integer

        Dim intRetCD As Integer = 0
        Dim strResTmp As String = ""
        Dim intRtn As Integer = 0
        Dim intIdx As Integer = 0
        Dim intZidx As Integer = 0
        Dim strResCD As String = ""
        Dim strResStr As String = ""

        ' Slots are cleared so values from an earlier call cannot reach the output.
        For intIdx = 1 To 20
            strOutData(intIdx) = ""
        Next

        strResTmp = ORCA_API_Get_PatientInfo_Cloud2(strCommandLine.Trim())
        intIdx = strResTmp.IndexOf("<Api_Result type=")
        ' The result code is taken as two characters at a fixed offset past the tag start, so this
        ' depends on the exact response layout. If the tag is missing, IndexOf returns -1 and the
        ' read starts at offset 25.
        strResCD = strResTmp.Substring(intIdx + 26, 2)
        intIdx = strResTmp.IndexOf("<Api_Result_Message type=")
        intZidx = strResTmp.IndexOf("</Api_Result_Message>")
        ' The message lies between a fixed offset of 34 past its opening tag and the closing tag.
        ' For example, an opening tag at 100 and a closing tag at 150 give 16 characters starting
        ' at 134.
        strResStr = strResTmp.Substring(intIdx + 34, intZidx - intIdx - 34)

        ' Only "00" counts as success. For any other code, the file holds the requested code and
        ' the message as fields 1 and 2.
        If strResCD = "00" Then

            intRtn = Set_PatientInfo(strResTmp)

            For intIdx = 1 To 10
                strOutData(intIdx) = strPatientInfo(intIdx)
            Next

            ' When Set_PatientInfo returns 0, the file takes the requested code as its name.
            ' Otherwise strFileZero chooses between that code and field 1.
            If intRtn = 0 Then
                intRtn = Put_OutFile(strCommandLine.Trim())
            Else
                If strFileZero = "1" Then
                    intRtn = Put_OutFile(strCommandLine.Trim())
                Else
                    intRtn = Put_OutFile(strOutData(1))
                End If
            End If
        Else
            strOutData(1) = strCommandLine.Trim()
            strOutData(2) = strResStr
            intRtn = Put_OutFile(strCommandLine.Trim())
        End If
        ' The close timer starts whatever the outcome. intRetCD stays 0, so the function returns 0
        ' whatever Put_OutFile reports.
        Timer1.Enabled = True

        Return intRetCD

    End Function


End Class
