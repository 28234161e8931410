''' <summary>
''' Checks that IsMatch is case-sensitive and accepts one wild card at the start, end or middle, or
''' none at all. A pattern with two wild cards is rejected by IsProperPattern and matches nothing.
''' </summary>
Public Class WildCardMatchingTests

	<Fact>
	Public Sub MatchesPrefixSuffixMiddleAndExactPatterns()
		Assert.True(WildCardMatching.IsMatch("readme.txt", "*.txt"))
		Assert.False(WildCardMatching.IsMatch("readme.log", "*.txt"))
		Assert.True(WildCardMatching.IsMatch("readme.txt", "read*"))
		Assert.False(WildCardMatching.IsMatch("notes.txt", "read*"))
		Assert.True(WildCardMatching.IsMatch("readme.txt", "re*.txt"))
		Assert.False(WildCardMatching.IsMatch("readme.log", "re*.txt"))
		Assert.True(WildCardMatching.IsMatch("readme.txt", "readme.txt"))
		Assert.False(WildCardMatching.IsMatch("README.txt", "readme.txt"))
	End Sub

	<Fact>
	Public Sub PatternWithTwoWildCardsIsNotProperAndNeverMatches()
		Assert.True(WildCardMatching.IsProperPattern("*.txt"))
		Assert.False(WildCardMatching.IsProperPattern("*a*"))
		Assert.False(WildCardMatching.IsMatch("a.txt", "*a*"))
	End Sub

End Class
