' Stand-in for the Banorte PinPad native library (a card terminal that can't be had here). The PPSet*
' procedures keep the request; PPSendTxn answers it with an approval ("A", no Payw code); the PPVBGet*
' procedures fill their buffer from that answer.
Imports System.Text

''' <summary>
''' Each PPSet call overwrites one key of the pending request as invariant-culture text, and
''' PPSendTxn builds the answer from it and empties the request. The PPVBGet buffers read that
''' answer until the next send; keys it never sets, such as CardType or Pan, come back empty.
''' </summary>
Public Module BanortePinPad
    Private ReadOnly request As New Dictionary(Of String, String)
    Private ReadOnly answer As New Dictionary(Of String, String)
    Private authCount As Integer

    Private Sub Keep(name As String, value As Object)
        request(name) = Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
    End Sub

    Public Sub PPSetUser(value As String)
        Keep("User", value)
    End Sub
    Public Sub PPSetPassword(value As String)
        Keep("Password", value)
    End Sub
    Public Sub PPSetControlNumber(value As String)
        Keep("ControlNumber", value)
    End Sub
    Public Sub PPSetMode(value As String)
        Keep("Mode", value)
    End Sub
    Public Sub PPSetCommand(value As String)
        Keep("Command", value)
    End Sub
    Public Sub PPSetPaywReference(value As String)
        Keep("Reference", value)
    End Sub
    Public Sub PPSetGroup(value As String)
        Keep("Group", value)
    End Sub
    Public Sub PPSetPlanType(value As String)
        Keep("PlanType", value)
    End Sub
    Public Sub PPSetDeferment(value As String)
        Keep("Deferment", value)
    End Sub
    Public Sub PPSetAuthCode(value As String)
        Keep("AuthCode", value)
    End Sub
    Public Sub PPSetIPAddressPort(address As String, port As String)
        Keep("Address", address & ":" & port)
    End Sub
    Public Sub PPSetTransactionAmount(value As Decimal)
        Keep("Amount", value)
    End Sub
    Public Sub PPSetCashBackAmount(value As Decimal)
        Keep("CashBack", value)
    End Sub
    Public Sub PPSetPaymentNumber(value As Integer)
        Keep("PaymentNumber", value)
    End Sub

    ''' <summary>Answers the kept request (timeout in seconds, unused) and starts the next one empty.</summary>
    Public Sub PPSendTxn(timeout As Integer)
        Dim sent As String = ""
        Dim command As String = If(request.TryGetValue("Command", sent), sent, "")
        Dim amount As String = If(request.TryGetValue("Amount", sent), sent, "0")
        Dim control As String = If(request.TryGetValue("ControlNumber", sent), sent, "")
        authCount += 1
        Dim now As String = Date.Now.ToString("dd/MM/yyyy HH:mm:ss")
        answer.Clear()
        answer("PaywResult") = "A"
        answer("PaywCode") = ""
        answer("Text") = "APROBADA " & command & " " & amount
        answer("Affiliation") = If(control.Contains("-"), control.Substring(control.LastIndexOf("-"c) + 1), "")
        answer("ControlNumber") = control
        answer("AuthResult") = "A"
        answer("AuthCode") = If(request.TryGetValue("AuthCode", sent), sent, authCount.ToString("000000"))
        answer("AuthReqDate") = now
        answer("CustRespDate") = now
        answer("AuthRespDate") = now
        answer("PaywReference") = If(request.TryGetValue("Reference", sent), sent, Date.Now.ToString("yyMMddHHmmss") & authCount.ToString("0000"))
        request.Clear()
    End Sub

    Private Sub Give(name As String, buffer As StringBuilder)
        Dim value As String = ""
        buffer.Clear()
        If answer.TryGetValue(name, value) Then buffer.Append(value)
    End Sub

    Public Sub PPVBGetText(buffer As StringBuilder)
        Give("Text", buffer)
    End Sub
    Public Sub PPVBGetPaywResult(buffer As StringBuilder)
        Give("PaywResult", buffer)
    End Sub
    Public Sub PPVBGetPaywCode(buffer As StringBuilder)
        Give("PaywCode", buffer)
    End Sub
    Public Sub PPVBGetAffiliation(buffer As StringBuilder)
        Give("Affiliation", buffer)
    End Sub
    Public Sub PPVBGetControlNumber(buffer As StringBuilder)
        Give("ControlNumber", buffer)
    End Sub
    Public Sub PPVBGetCardType(buffer As StringBuilder)
        Give("CardType", buffer)
    End Sub
    Public Sub PPVBGetCardBrand(buffer As StringBuilder)
        Give("CardBrand", buffer)
    End Sub
    Public Sub PPVBGetIssuingBank(buffer As StringBuilder)
        Give("IssuingBank", buffer)
    End Sub
    Public Sub PPVBGetAuthResult(buffer As StringBuilder)
        Give("AuthResult", buffer)
    End Sub
    Public Sub PPVBGetAuthCode(buffer As StringBuilder)
        Give("AuthCode", buffer)
    End Sub
    Public Sub PPVBGetAuthReqDate(buffer As StringBuilder)
        Give("AuthReqDate", buffer)
    End Sub
    Public Sub PPVBGetCustRespDate(buffer As StringBuilder)
        Give("CustRespDate", buffer)
    End Sub
    Public Sub PPVBGetAuthRespDate(buffer As StringBuilder)
        Give("AuthRespDate", buffer)
    End Sub
    Public Sub PPVBGetBin(buffer As StringBuilder)
        Give("Bin", buffer)
    End Sub
    Public Sub PPVBGetPan(buffer As StringBuilder)
        Give("Pan", buffer)
    End Sub
    Public Sub PPVBGetCardExpireDate(buffer As StringBuilder)
        Give("CardExpireDate", buffer)
    End Sub
    Public Sub PPVBGetEntryMode(buffer As StringBuilder)
        Give("EntryMode", buffer)
    End Sub
    Public Sub PPVBGetCommConf(buffer As StringBuilder)
        Give("CommConf", buffer)
    End Sub
    Public Sub PPVBGetPaywReference(buffer As StringBuilder)
        Give("PaywReference", buffer)
    End Sub
End Module
