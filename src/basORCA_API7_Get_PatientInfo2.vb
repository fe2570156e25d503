''' <summary>
''' Fetches one patient's record from the server's patientlst2v2 API over HTTPS and copies chosen
''' fields from the reply into the shared strPatientInfo array. ORCA_API_Get_PatientInfo_Cloud2
''' builds the request body from the resource template and posts it with a client certificate and
''' user credentials. It returns the raw response text, or an empty string when the request fails.
''' Set_PatientInfo then parses that text through Get_XML_Key_Value, so callers run the two in that
''' order and read the array afterwards. Host, port, content type, user, password and certificate
''' file come from the strORCA_ and strP12 module variables.
''' </summary>
Module basORCA_API7_Get_PatientInfo2

    ''' <summary>
    ''' Request body template. Every occurrence of GARROLIO_PatientCode is replaced with the patient
    ''' number on each call.
    ''' </summary>
    Public strSendKanjyaGetAPIBase As String = My.Resources.Patient_Get_Base
    ''' <summary>
    ''' Slots 1 to 30 are used and slot 0 is never written; only 1 to 10 receive data, the rest are
    ''' just reset.
    ''' </summary>
    Public strPatientInfo(30) As String

#Region "ORCA-APIコマンドで患者情報を取り出す"
    Public Function ORCA_API_Get_PatientInfo_Cloud2(strWCode As String) As String

        ORCA_API_Get_PatientInfo_Cloud2 = ""
        Dim strReadData As String = ""

        Dim iLogRec As Integer = 0

        Dim strSendData As String = ""
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor   '★砂時計

        Try
            'ORCA本体との通信において、TLS1.2以上を利用する場合に、下記を入れること
            System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls11 Or Net.SecurityProtocolType.Tls12
            'ORCA本体と通信における、SSL証明書の検証に関して、コールバックが必要な場合に、下記を入れるとともに、コードにコールバック関数を作成する。（下記）
            System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf OnRemoteCertificateValidationCallback
            ' The certificate callback set just above is process-wide, so it also applies to every
            ' later HttpWebRequest in the program.
            Dim postUrl As String = "https://" & strORCA_HOST & ":" & strORCA_PORT & "/api01rv2/patientlst2v2?class=01"
            strSendData = strSendKanjyaGetAPIBase.Replace("GARROLIO_PatientCode", strWCode)
            Dim byteData As Byte() = System.Text.Encoding.UTF8.GetBytes(strSendData)
            Dim request As Net.HttpWebRequest = CType(Net.HttpWebRequest.Create(postUrl), Net.HttpWebRequest)
            request.Method = "POST"
            Dim cert2 As System.Security.Cryptography.X509Certificates.X509Certificate2
            ' These flags keep the PKCS#12 private key in the machine key store after the object
            ' is released, so the process needs access to that store.
            cert2 = New System.Security.Cryptography.X509Certificates.X509Certificate2(ReadFileAsBytes(strP12FileName), strP12Password, System.Security.Cryptography.X509Certificates.X509KeyStorageFlags.MachineKeySet Or System.Security.Cryptography.X509Certificates.X509KeyStorageFlags.PersistKeySet)
            request.ClientCertificates.Add(cert2)
            request.ContentType = strORCA_CONTENT_TYPE
            ' Must be the UTF-8 byte count, not strSendData.Length, because each kana or kanji
            ' takes three bytes; a three-kana name adds nine bytes.
            request.ContentLength = byteData.Length
            request.Credentials = New System.Net.NetworkCredential(strORCA_USER, strORCA_PASSWD)
            Dim response As Net.HttpWebResponse = Nothing
            Try
                ' The body is only sent once this stream is written and closed, and the log line
                ' follows a successful send.
                Dim st As IO.Stream = request.GetRequestStream()
                st.Write(byteData, 0, byteData.Length)
                st.Close()
                'Log書き出し
                iLogRec = Write_LogData("API_患者情報_Cloud送信0: 患者番号=" & strWCode, "")
                '少し待ち
                System.Threading.Thread.Sleep(100)
                ' A non-success HTTP status makes GetResponse throw a WebException with status
                ' ProtocolError, handled below.
                response = request.GetResponse()
                If Not response Is Nothing Then
                    Dim st2 As IO.Stream = response.GetResponseStream()
                    Dim sr As IO.StreamReader = New IO.StreamReader(st2)
                    strReadData = sr.ReadToEnd()
                End If
            Catch wex As Net.WebException
                ' For ProtocolError the server's error response is closed to free the connection;
                ' other statuses are only printed.
                If wex.Status = Net.WebExceptionStatus.ProtocolError Then
                    wex.Response.Close()
                Else
                    Console.WriteLine(wex.Message)
                End If
                iLogRec = Write_LogData("API_患者情報送信エラー:" & wex.Message, "")
                strReadData = ""
            Finally
                If Not response Is Nothing Then response.Close()
            End Try
        Catch ex As Exception
            ' Failures outside the web call, such as an unreadable certificate file or wrong
            ' password, show a dialog instead of being logged, and the function returns an empty
            ' string.
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        ORCA_API_Get_PatientInfo_Cloud2 = strReadData

    End Function
#End Region

#Region "患者情報を変数にセットする"
    Public Function Set_PatientInfo(strWData As String) As Integer

        Dim i As Integer = 0

        Try
            ' Clearing every slot first keeps a previous patient's values from surviving a lookup
            ' that fills fewer fields.
            For i = 1 To 30
                strPatientInfo(i) = ""
            Next

            '患者番号(Patient_ID)
            strPatientInfo(1) = Get_XML_Key_Value(strWData, "Patient_ID")
            '患者名称(WholeName)
            strPatientInfo(2) = Get_XML_Key_Value(strWData, "WholeName")
            ' When the name matches this fixed marker, slots 3 to 10 stay empty and the function
            ' returns 0.
            If strPatientInfo(2) <> "【患者番号がありません】" Then
                '患者名称(カナ）(WholeName_inKana)
                strPatientInfo(3) = Get_XML_Key_Value(strWData, "WholeName_inKana")
                '生年月日(BirthDate)
                strPatientInfo(4) = Get_XML_Key_Value(strWData, "BirthDate")
                '性別(Sex)
                strPatientInfo(5) = Get_XML_Key_Value(strWData, "Sex")
                '郵便番号(Address_ZipCode)
                strPatientInfo(6) = Get_XML_Key_Value(strWData, "Address_ZipCode")
                '住所1(WholeAddress1)
                strPatientInfo(7) = Get_XML_Key_Value(strWData, "WholeAddress1")
                '住所2(WholeAddress2)
                strPatientInfo(8) = Get_XML_Key_Value(strWData, "WholeAddress2")
                '自宅電話番号(PhoneNumber1)
                strPatientInfo(9) = Get_XML_Key_Value(strWData, "PhoneNumber1")
                '連絡先電話番号(PhoneNumber2)
                strPatientInfo(10) = Get_XML_Key_Value(strWData, "PhoneNumber2")
                ' The return value is the count of filled slots, so 10 means a full record.
                Set_PatientInfo = 10
            Else
                Set_PatientInfo = 0
            End If
        Catch ex As Exception


        End Try

    End Function
#End Region


End Module
