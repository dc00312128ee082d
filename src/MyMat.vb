Option Strict On

Module MyMat

	'*********************************************************
	'*  メンバー関数 (数値)
	'*
	'　Function	Get_InScope(Value, Min, Max) As Decimal		範囲内に収める
	'*********************************************************

	''' <summary>
	''' Value clamped into [Min, Max]. One Decimal version on purpose: Integer callers convert
	''' both ways, MyM.vb passes a Decimal and SiteOrderExt.vb a String Max, which an
	''' Integer/Decimal overload pair would make ambiguous.
	''' </summary>
	Public Function Get_InScope(Value As Decimal, Min As Decimal, Max As Decimal) As Decimal
		If Value < Min Then Return Min
		If Value > Max Then Return Max
		Return Value
	End Function

End Module
