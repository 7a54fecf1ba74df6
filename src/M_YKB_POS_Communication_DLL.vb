''' <summary>
''' Declares ten entry points in the native library "YKB POS Communication DLL" so the rest of the
''' program can call them as shared functions of this module. Every declaration passes only String
''' arguments by value and returns a Short. Every one begins with the same five arguments: ownip,
''' hostname, port, merchanterminalID and terminalID. The native side binds arguments by position
''' alone, so each signature's order and count must match the library exactly, and the compiler
''' cannot catch a mismatch. With no Ansi, Unicode or Auto modifier, strings marshal as Ansi, and
''' each entry point is resolved at its first call.
''' </summary>
Public Module M_YKB_POS_Communication_DLL

	''' <summary>
	''' Takes thirty-one arguments. Approved, responsetext, responsecode and hostlogkey sit between
	''' orderid and strtxnseqno, and three strins/stramt pairs follow strextrapt.
	''' </summary>
	Public Declare Function Ykb_CCTransaction Lib "YKB POS Communication DLL" (ByVal ownip As String, ByVal hostname As String, ByVal port As String, ByVal merchanterminalID As String, ByVal terminalID As String, ByVal pan As String, ByVal expdate As String, ByVal amount As String, ByVal currencycode As String, ByVal authcode As String, ByVal tran_type As String, ByVal cvc As String, ByVal taknum As String, ByVal orderid As String, ByVal approved As String, ByVal responsetext As String, ByVal responsecode As String, ByVal hostlogkey As String, ByVal strtxnseqno As String, ByVal strmultiple As String, ByVal strextrapt As String, ByVal strins1 As String, ByVal stramt1 As String, ByVal strins2 As String, ByVal stramt2 As String, ByVal strins3 As String, ByVal stramt3 As String, ByVal strpoint As String, ByVal strtlamt As String, ByVal strpointtp As String, ByVal strtlamttp As String) As Short
	''' <summary>
	''' Uses the same layout as Ykb_CCTransaction, except that koicode is inserted after orderid,
	''' which moves every later argument one place. The second and third strins/stramt pairs become
	''' four strcampaignmsg strings, giving thirty-two arguments.
	''' </summary>
	Public Declare Function Ykb_CCTransaction_KOI Lib "YKB POS Communication DLL" (ByVal ownip As String, ByVal hostname As String, ByVal port As String, ByVal merchanterminalID As String, ByVal terminalID As String, ByVal pan As String, ByVal expdate As String, ByVal amount As String, ByVal currencycode As String, ByVal authcode As String, ByVal tran_type As String, ByVal cvc As String, ByVal taknum As String, ByVal orderid As String, ByVal koicode As String, ByVal approved As String, ByVal responsetext As String, ByVal responsecode As String, ByVal hostlogkey As String, ByVal strtxnseqno As String, ByVal strmultiple As String, ByVal strextrapt As String, ByVal strins1 As String, ByVal stramt1 As String, ByVal strcampaignmsg1 As String, ByVal strcampaignmsg2 As String, ByVal strcampaignmsg3 As String, ByVal strcampaignmsg4 As String, ByVal strpoint As String, ByVal strtlamt As String, ByVal strpointtp As String, ByVal strtlamttp As String) As Short
	''' <summary>
	''' The order differs from Ykb_CCTransaction even for shared names. Tran_type comes right after
	''' terminalID, hostlogkey comes before taknum and orderid, and there is no strtxnseqno.
	''' Track2data and rfu1 to rfu4 are added, for thirty-one arguments, so reusing an argument list
	''' from the other call would put values in the wrong slots.
	''' </summary>
	Public Declare Function Ykb_CCExTransaction Lib "YKB POS Communication DLL" (ByVal ownip As String, ByVal hostname As String, ByVal port As String, ByVal merchanterminalID As String, ByVal terminalID As String, ByVal tran_type As String, ByVal pan As String, ByVal expdate As String, ByVal track2data As String, ByVal cvc As String, ByVal amount As String, ByVal currencycode As String, ByVal authcode As String, ByVal hostlogkey As String, ByVal taknum As String, ByVal orderid As String, ByVal strmultiple As String, ByVal strextrapt As String, ByVal approved As String, ByVal responsetext As String, ByVal responsecode As String, ByVal strins1 As String, ByVal stramt1 As String, ByVal strpoint As String, ByVal strtlamt As String, ByVal strpointtp As String, ByVal strtlamttp As String, ByVal rfu1 As String, ByVal rfu2 As String, ByVal rfu3 As String, ByVal rfu4 As String) As Short
	''' <summary>
	''' Takes eleven arguments. Txnseqno, hostlogkey and tran_type all come before approved, whereas
	''' in Ykb_CCTransaction hostlogkey follows responsecode.
	''' </summary>
	Public Declare Function Ykb_CCReversal Lib "YKB POS Communication DLL" (ByVal ownip As String, ByVal hostname As String, ByVal port As String, ByVal merchanterminalID As String, ByVal terminalID As String, ByVal txnSeqNo As String, ByVal hostlogkey As String, ByVal tran_type As String, ByVal approved As String, ByVal responsetext As String, ByVal responsecode As String) As Short
	''' <summary>
	''' Takes twenty arguments. Bonusind comes right after the shared five, txnSeqNo follows
	''' hostlogkey, and two Point/Amt pairs close the list.
	''' </summary>
	Public Declare Function Ykb_PointTransaction Lib "YKB POS Communication DLL" (ByVal ownip As String, ByVal hostname As String, ByVal port As String, ByVal merchanterminalID As String, ByVal terminalID As String, ByVal bonusind As String, ByVal pan As String, ByVal expdate As String, ByVal amount As String, ByVal currencycode As String, ByVal orderid As String, ByVal approved As String, ByVal responsetext As String, ByVal responsecode As String, ByVal hostlogkey As String, ByVal txnSeqNo As String, ByVal Point1 As String, ByVal Amt1 As String, ByVal Point2 As String, ByVal Amt2 As String) As Short
	''' <summary>
	''' Takes fourteen arguments. Txnseqno and pan come before approved, hostlogkey follows
	''' responsecode, and only one Point1/Amt1 pair is passed.
	''' </summary>
	Public Declare Function Ykb_PointReversal Lib "YKB POS Communication DLL" (ByVal ownip As String, ByVal hostname As String, ByVal port As String, ByVal merchanterminalID As String, ByVal terminalID As String, ByVal bonusind As String, ByVal txnSeqNo As String, ByVal pan As String, ByVal approved As String, ByVal responsetext As String, ByVal responsecode As String, ByVal hostlogkey As String, ByVal Point1 As String, ByVal Amt1 As String) As Short
	''' <summary>
	''' Takes sixteen arguments and has no bonusind or pan. Txnseqno and hostlogkey lead, amount and
	''' currencycode follow, and two Point/Amt pairs end the list.
	''' </summary>
	Public Declare Function Ykb_PointReturn Lib "YKB POS Communication DLL" (ByVal ownip As String, ByVal hostname As String, ByVal port As String, ByVal merchanterminalID As String, ByVal terminalID As String, ByVal txnSeqNo As String, ByVal hostlogkey As String, ByVal amount As String, ByVal currencycode As String, ByVal approved As String, ByVal responsetext As String, ByVal responsecode As String, ByVal Point1 As String, ByVal Amt1 As String, ByVal Point2 As String, ByVal Amt2 As String) As Short
	''' <summary>
	''' Takes twenty-nine arguments. Here responsetext and responsecode are the last two rather than
	''' following approved, with the installment, point and vft-prefixed values between them.
	''' </summary>
	Public Declare Function Ykb_VFTTransaction Lib "YKB POS Communication DLL" (ByVal ownip As String, ByVal hostname As String, ByVal port As String, ByVal merchanterminalID As String, ByVal terminalID As String, ByVal vfttrantype As String, ByVal strcc As String, ByVal exp As String, ByVal cvc As String, ByVal track2 As String, ByVal vftcode As String, ByVal amount As String, ByVal currencycode As String, ByVal instcount As String, ByVal orderid As String, ByVal hostlogkey As String, ByVal authcode As String, ByVal approved As String, ByVal retinstcount As String, ByVal retinstamount As String, ByVal point As String, ByVal pointttl As String, ByVal tppoint As String, ByVal tppointtl As String, ByVal vftamount As String, ByVal vftrate As String, ByVal vftdaycount As String, ByVal responsetext As String, ByVal responsecode As String) As Short
	''' <summary>
	''' Matches Ykb_VFTTransaction except that koicode is inserted after orderid, so every later
	''' argument moves one place, for thirty arguments.
	''' </summary>
	Public Declare Function Ykb_VFTTransaction_KOI Lib "YKB POS Communication DLL" (ByVal ownip As String, ByVal hostname As String, ByVal port As String, ByVal merchanterminalID As String, ByVal terminalID As String, ByVal vfttrantype As String, ByVal strcc As String, ByVal exp As String, ByVal cvc As String, ByVal track2 As String, ByVal vftcode As String, ByVal amount As String, ByVal currencycode As String, ByVal instcount As String, ByVal orderid As String, ByVal koicode As String, ByVal hostlogkey As String, ByVal authcode As String, ByVal approved As String, ByVal retinstcount As String, ByVal retinstamount As String, ByVal point As String, ByVal pointttl As String, ByVal tppoint As String, ByVal tppointtl As String, ByVal vftamount As String, ByVal vftrate As String, ByVal vftdaycount As String, ByVal responsetext As String, ByVal responsecode As String) As Short
	''' <summary>
	''' Takes twenty arguments. After the shared five, only strcc is passed, then approved,
	''' campmsgcount, ten campmsg strings and the two response strings.
	''' </summary>
	Public Declare Function Ykb_KOIInquiryTransaction Lib "YKB POS Communication DLL" (ByVal ownip As String, ByVal hostname As String, ByVal port As String, ByVal merchanterminalID As String, ByVal terminalID As String, ByVal strcc As String, ByVal approved As String, ByVal campmsgcount As String, ByVal campmsg1 As String, ByVal campmsg2 As String, ByVal campmsg3 As String, ByVal campmsg4 As String, ByVal campmsg5 As String, ByVal campmsg6 As String, ByVal campmsg7 As String, ByVal campmsg8 As String, ByVal campmsg9 As String, ByVal campmsg10 As String, ByVal responsetext As String, ByVal responsecode As String) As Short
End Module
