' Each call goes through M_YKB_POS_Communication_DLL to the stand-in in stubs/, as a caller makes it.
Public Class CallTests
	''' <summary>
	''' xUnit makes a new instance for each fact, so every test starts with these three outputs
	''' freshly padded to 8, 128 and 8 characters.
	''' </summary>
	Private approved As String = Space(8), responsetext As String = Space(128), responsecode As String = Space(8)

	''' <summary>
	''' For example, "05" followed by Chr(0) and spaces gives "05", while a value with no null comes
	''' back whole.
	''' </summary>
	Private Shared Function Read(value As String) As String
		Return value.Split(Chr(0))(0)
	End Function

	''' <summary>
	''' Every successful call must give result 0, approved "0", response code "05", and response
	''' text echoing the inputs.
	''' </summary>
	Private Sub Answered(result As Short, text As String)
		Assert.Equal(CShort(0), result)
		Assert.Equal("0", Read(approved))
		Assert.Equal("05", Read(responsecode))
		Assert.Equal(text, Read(responsetext))
	End Sub

	<Fact> Sub CCTransaction()
		' The echo takes tran_type from the 11th argument, amount and currency from the 8th and
		' 9th, and orderid from the 14th.
		Answered(Ykb_CCTransaction("", "", "", "", "", "4543600000000001", "", "100", "TL", "", "1", "", "", "O1", approved, responsetext, responsecode, "", "", "", "", "", "", "", "", "", "", "", "", "", ""), "CC tran_type=1 amount=100 TL orderid=O1")
	End Sub

	<Fact> Sub CCTransaction_KOI()
		' The extra argument "K7" comes right after the order id, shifting approved and the later
		' outputs one place to the right.
		Answered(Ykb_CCTransaction_KOI("", "", "", "", "", "4543600000000001", "", "100", "TL", "", "1", "", "", "O1", "K7", approved, responsetext, responsecode, "", "", "", "", "", "", "", "", "", "", "", "", "", ""), "CC KOI tran_type=1 amount=100 TL orderid=O1 koicode=K7")
	End Sub

	<Fact> Sub CCExTransaction()
		' Here tran_type is the 6th argument and the order id the 16th, so approved moves to 19th.
		Answered(Ykb_CCExTransaction("", "", "", "", "", "2", "", "", "4543600000000001=2812", "", "100", "TL", "", "", "", "O1", "", "", approved, responsetext, responsecode, "", "", "", "", "", "", "", "", "", ""), "CCEX tran_type=2 amount=100 TL orderid=O1")
	End Sub

	<Fact> Sub CCReversal()
		' The call ends with the three outputs, right after txnSeqNo, hostlogkey and tran_type in
		' arguments 6 to 8.
		Answered(Ykb_CCReversal("", "", "", "", "", "S9", "H5", "1", approved, responsetext, responsecode), "CC REVERSAL txnSeqNo=S9 hostlogkey=H5 tran_type=1")
	End Sub

	<Fact> Sub PointTransaction()
		Answered(Ykb_PointTransaction("", "", "", "", "", "B", "4543600000000001", "", "100", "TL", "O1", approved, responsetext, responsecode, "", "", "", "", "", ""), "POINT bonusind=B amount=100 TL orderid=O1")
	End Sub

	<Fact> Sub PointReversal()
		' The card number is passed but not echoed; only bonusind and txnSeqNo appear in the text.
		Answered(Ykb_PointReversal("", "", "", "", "", "B", "S9", "4543600000000001", approved, responsetext, responsecode, "", "", ""), "POINT REVERSAL bonusind=B txnSeqNo=S9")
	End Sub

	<Fact> Sub PointReturn()
		Answered(Ykb_PointReturn("", "", "", "", "", "S9", "H5", "100", "TL", approved, responsetext, responsecode, "", "", "", ""), "POINT RETURN txnSeqNo=S9 hostlogkey=H5 amount=100 TL")
	End Sub

	<Fact> Sub VFTTransaction()
		' Approved is the 18th argument, and responsetext and responsecode come last, after nine
		' empty arguments.
		Answered(Ykb_VFTTransaction("", "", "", "", "", "V", "4543600000000001", "", "", "", "C3", "100", "TL", "6", "O1", "", "", approved, "", "", "", "", "", "", "", "", "", responsetext, responsecode), "VFT vfttrantype=V vftcode=C3 amount=100 TL instcount=6 orderid=O1")
	End Sub

	<Fact> Sub VFTTransaction_KOI()
		Answered(Ykb_VFTTransaction_KOI("", "", "", "", "", "V", "4543600000000001", "", "", "", "C3", "100", "TL", "6", "O1", "K7", "", "", approved, "", "", "", "", "", "", "", "", "", responsetext, responsecode), "VFT KOI vfttrantype=V vftcode=C3 amount=100 TL instcount=6 orderid=O1 koicode=K7")
	End Sub

	<Fact> Sub KOIInquiryTransaction()
		' campmsgcount is a fourth output, padded to 4 characters, that must read "0".
		Dim campmsgcount = Space(4)
		' Merchant and terminal IDs go in the 4th and 5th arguments, which the other tests leave
		' empty.
		Answered(Ykb_KOIInquiryTransaction("", "", "", "M1", "T1", "4543600000000001", approved, campmsgcount, "", "", "", "", "", "", "", "", "", "", responsetext, responsecode), "KOI INQUIRY merchanterminalID=M1 terminalID=T1")
		Assert.Equal("0", Read(campmsgcount))
	End Sub

	''' <summary>
	''' This is the CCTransaction_KOI call with koicode empty: the result is 1 and the text names
	''' the empty field, so Answered cannot be used.
	''' </summary>
	<Fact> Sub MissingValueIsNamed()
		Assert.Equal(CShort(1), Ykb_CCTransaction_KOI("", "", "", "", "", "4543600000000001", "", "100", "TL", "", "1", "", "", "O1", "", approved, responsetext, responsecode, "", "", "", "", "", "", "", "", "", "", "", "", "", ""))
		Assert.Equal("0", Read(approved))
		Assert.Equal("MISSING koicode", Read(responsetext))
	End Sub
End Class
