' One card sale through Ykb_CCTransaction, as a point-of-sale program makes it.
Module Program
	Sub Main()
		' Each output is filled with spaces to a fixed width (8, 128, 8, 32 and 16 characters)
		' before the call and read back after it.
		Dim approved = Space(8), responsetext = Space(128), responsecode = Space(8), hostlogkey = Space(32), txnseqno = Space(16)
		Dim result = M_YKB_POS_Communication_DLL.Ykb_CCTransaction("127.0.0.1", "localhost", "7000", "6700000001", "67000001", "4543600000000001", "2812", "1250", "TL", "", "Sale", "000", "00", "ORDER0001", approved, responsetext, responsecode, hostlogkey, txnseqno, "", "", "", "", "", "", "", "", "", "", "", "")
		Console.WriteLine("result: " & result)
		' Splitting on Chr(0) keeps only the text before the first null; a value with no null
		' prints whole, trailing spaces included.
		Console.WriteLine("approved: " & approved.Split(Chr(0))(0))
		Console.WriteLine("responsecode: " & responsecode.Split(Chr(0))(0))
		Console.WriteLine("responsetext: " & responsetext.Split(Chr(0))(0))
	End Sub
End Module
