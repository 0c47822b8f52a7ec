''' <summary>
''' Pairs a language constant name with its phrase text.
''' </summary>
Public Class cPhrase
	Public LangConstant As String
	Public LangPhrase As String
End Class
