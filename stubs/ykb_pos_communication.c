/* Stand-in for the bank's native "YKB POS Communication DLL" and the bank's host behind it.
 * It opens no connection and authorises nothing: every call answers approved "0". It exports the
 * ten calls of M_YKB_POS_Communication_DLL with their parameters in the Declares' order and writes
 * only into approved, responsecode and responsetext (and campmsgcount of the KOI inquiry), never
 * past the length of the caller's string. A call that lacks what it is about returns 1 and names
 * the missing parameter; a complete call returns 0 with a text made of its own inputs.
 * Build: gcc -shared -fPIC -o "stubs/libYKB POS Communication DLL.so" stubs/ykb_pos_communication.c */
#include <stdarg.h>
#include <stdio.h>
#include <string.h>

static int empty(const char *value) { return !value || !*value; }

/* Copies text into the caller's string, within its length, ending it with a NUL where room remains. */
static void put(char *out, const char *text)
{
	size_t room, length = strlen(text);
	if (!out) return;
	room = strlen(out);
	if (length > room) length = room;
	memcpy(out, text, length);
	if (length < room) out[length] = '\0';
}

static short answer(char *approved, char *responsecode, char *responsetext,
	const char *name1, const char *value1, const char *name2, const char *value2, const char *format, ...)
{
	char text[512];
	const char *missing = empty(value1) ? name1 : (name2 && empty(value2)) ? name2 : NULL;
	va_list args;
	put(approved, "0");
	if (missing) {
		snprintf(text, sizeof text, "MISSING %s", missing);
		put(responsecode, "30");
		put(responsetext, text);
		return 1;
	}
	va_start(args, format);
	vsnprintf(text, sizeof text, format, args);
	va_end(args);
	put(responsecode, "05");
	put(responsetext, text);
	return 0;
}

short Ykb_CCTransaction(char *ownip, char *hostname, char *port, char *merchanterminalID, char *terminalID, char *pan, char *expdate, char *amount, char *currencycode, char *authcode, char *tran_type, char *cvc, char *taknum, char *orderid, char *approved, char *responsetext, char *responsecode, char *hostlogkey, char *strtxnseqno, char *strmultiple, char *strextrapt, char *strins1, char *stramt1, char *strins2, char *stramt2, char *strins3, char *stramt3, char *strpoint, char *strtlamt, char *strpointtp, char *strtlamttp)
{
	return answer(approved, responsecode, responsetext, "pan", pan, NULL, NULL,
		"CC tran_type=%s amount=%s %s orderid=%s", tran_type, amount, currencycode, orderid);
}

short Ykb_CCTransaction_KOI(char *ownip, char *hostname, char *port, char *merchanterminalID, char *terminalID, char *pan, char *expdate, char *amount, char *currencycode, char *authcode, char *tran_type, char *cvc, char *taknum, char *orderid, char *koicode, char *approved, char *responsetext, char *responsecode, char *hostlogkey, char *strtxnseqno, char *strmultiple, char *strextrapt, char *strins1, char *stramt1, char *strcampaignmsg1, char *strcampaignmsg2, char *strcampaignmsg3, char *strcampaignmsg4, char *strpoint, char *strtlamt, char *strpointtp, char *strtlamttp)
{
	return answer(approved, responsecode, responsetext, "pan", pan, "koicode", koicode,
		"CC KOI tran_type=%s amount=%s %s orderid=%s koicode=%s", tran_type, amount, currencycode, orderid, koicode);
}

short Ykb_CCExTransaction(char *ownip, char *hostname, char *port, char *merchanterminalID, char *terminalID, char *tran_type, char *pan, char *expdate, char *track2data, char *cvc, char *amount, char *currencycode, char *authcode, char *hostlogkey, char *taknum, char *orderid, char *strmultiple, char *strextrapt, char *approved, char *responsetext, char *responsecode, char *strins1, char *stramt1, char *strpoint, char *strtlamt, char *strpointtp, char *strtlamttp, char *rfu1, char *rfu2, char *rfu3, char *rfu4)
{
	return answer(approved, responsecode, responsetext, "track2data", track2data, NULL, NULL,
		"CCEX tran_type=%s amount=%s %s orderid=%s", tran_type, amount, currencycode, orderid);
}

short Ykb_CCReversal(char *ownip, char *hostname, char *port, char *merchanterminalID, char *terminalID, char *txnSeqNo, char *hostlogkey, char *tran_type, char *approved, char *responsetext, char *responsecode)
{
	return answer(approved, responsecode, responsetext, "txnSeqNo", txnSeqNo, NULL, NULL,
		"CC REVERSAL txnSeqNo=%s hostlogkey=%s tran_type=%s", txnSeqNo, hostlogkey, tran_type);
}

short Ykb_PointTransaction(char *ownip, char *hostname, char *port, char *merchanterminalID, char *terminalID, char *bonusind, char *pan, char *expdate, char *amount, char *currencycode, char *orderid, char *approved, char *responsetext, char *responsecode, char *hostlogkey, char *txnSeqNo, char *Point1, char *Amt1, char *Point2, char *Amt2)
{
	return answer(approved, responsecode, responsetext, "pan", pan, NULL, NULL,
		"POINT bonusind=%s amount=%s %s orderid=%s", bonusind, amount, currencycode, orderid);
}

short Ykb_PointReversal(char *ownip, char *hostname, char *port, char *merchanterminalID, char *terminalID, char *bonusind, char *txnSeqNo, char *pan, char *approved, char *responsetext, char *responsecode, char *hostlogkey, char *Point1, char *Amt1)
{
	return answer(approved, responsecode, responsetext, "txnSeqNo", txnSeqNo, "pan", pan,
		"POINT REVERSAL bonusind=%s txnSeqNo=%s", bonusind, txnSeqNo);
}

short Ykb_PointReturn(char *ownip, char *hostname, char *port, char *merchanterminalID, char *terminalID, char *txnSeqNo, char *hostlogkey, char *amount, char *currencycode, char *approved, char *responsetext, char *responsecode, char *Point1, char *Amt1, char *Point2, char *Amt2)
{
	return answer(approved, responsecode, responsetext, "txnSeqNo", txnSeqNo, NULL, NULL,
		"POINT RETURN txnSeqNo=%s hostlogkey=%s amount=%s %s", txnSeqNo, hostlogkey, amount, currencycode);
}

short Ykb_VFTTransaction(char *ownip, char *hostname, char *port, char *merchanterminalID, char *terminalID, char *vfttrantype, char *strcc, char *exp, char *cvc, char *track2, char *vftcode, char *amount, char *currencycode, char *instcount, char *orderid, char *hostlogkey, char *authcode, char *approved, char *retinstcount, char *retinstamount, char *point, char *pointttl, char *tppoint, char *tppointtl, char *vftamount, char *vftrate, char *vftdaycount, char *responsetext, char *responsecode)
{
	return answer(approved, responsecode, responsetext, "strcc", strcc, NULL, NULL,
		"VFT vfttrantype=%s vftcode=%s amount=%s %s instcount=%s orderid=%s", vfttrantype, vftcode, amount, currencycode, instcount, orderid);
}

short Ykb_VFTTransaction_KOI(char *ownip, char *hostname, char *port, char *merchanterminalID, char *terminalID, char *vfttrantype, char *strcc, char *exp, char *cvc, char *track2, char *vftcode, char *amount, char *currencycode, char *instcount, char *orderid, char *koicode, char *hostlogkey, char *authcode, char *approved, char *retinstcount, char *retinstamount, char *point, char *pointttl, char *tppoint, char *tppointtl, char *vftamount, char *vftrate, char *vftdaycount, char *responsetext, char *responsecode)
{
	return answer(approved, responsecode, responsetext, "strcc", strcc, "koicode", koicode,
		"VFT KOI vfttrantype=%s vftcode=%s amount=%s %s instcount=%s orderid=%s koicode=%s", vfttrantype, vftcode, amount, currencycode, instcount, orderid, koicode);
}

short Ykb_KOIInquiryTransaction(char *ownip, char *hostname, char *port, char *merchanterminalID, char *terminalID, char *strcc, char *approved, char *campmsgcount, char *campmsg1, char *campmsg2, char *campmsg3, char *campmsg4, char *campmsg5, char *campmsg6, char *campmsg7, char *campmsg8, char *campmsg9, char *campmsg10, char *responsetext, char *responsecode)
{
	put(campmsgcount, "0");
	return answer(approved, responsecode, responsetext, "strcc", strcc, NULL, NULL,
		"KOI INQUIRY merchanterminalID=%s terminalID=%s", merchanterminalID, terminalID);
}
