''' <summary>
''' Checks ItemRepository as a cursor over a byte array. It covers typed values in both byte orders,
''' text, search and replace, insert and remove, and refused misuse. Writes and reads advance
''' Position by the value's size, while Peek calls leave it in place.
''' </summary>
Public Class ItemRepositoryTests
    <Fact>
    Public Sub TypedValuesLieInTheirOrderAndReadBack()
        Dim moment As New DateTime(2026, 12, 15, 10, 30, 0, DateTimeKind.Utc)
        ' The 24-bit values take three bytes each, so the int32 -2 starts at byte 11 and only its
        ' first byte falls in the twelve bytes compared.
        Dim layouts As New Dictionary(Of ItemRepository.Endian, Byte()) From {
            {ItemRepository.Endian.BigEndian, New Byte() {&H12, &H34, &H12, &H34, &H56, &HFF, &HFF, &HFF, &HFF, &HFF, &HFE, &HFF}},
            {ItemRepository.Endian.LittleEndian, New Byte() {&H34, &H12, &H56, &H34, &H12, &HFF, &HFF, &HFF, &HFE, &HFF, &HFF, &HFE}}}
        For Each order In layouts
            Dim r As New ItemRepository(New Byte(23) {}, order.Key)
            r.WriteInt16(&H1234S)
            r.WriteInt24(&H123456)
            r.WriteInt24(-1)
            r.WriteUInt24(&HFFFFFEUI)
            r.WriteInt32(-2)
            r.WriteSByte(-1)
            r.WriteDateTime(moment)
            Assert.Equal(order.Value, r.Data.Take(12).ToArray())
            ' Byte 15 is the SByte, after the int32 at bytes 11 to 14; the DateTime fills bytes 16
            ' to 23.
            Assert.Equal(&HFFUI, r.Data(15))

            r.Position = 0
            Assert.Equal(&H1234S, r.ReadInt16())
            Assert.Equal(&H123456, r.ReadInt24())
            Assert.Equal(-1, r.PeekInt24())
            Assert.Equal(-1, r.ReadInt24())
            Assert.Equal(&HFFFFFEUI, r.PeekUInt24())
            Assert.Equal(&HFFFFFEUI, r.ReadUInt24())
            Assert.Equal(-2, r.ReadInt32())
            Assert.Equal(CSByte(-1), r.PeekSByte())
            Assert.Equal(CSByte(-1), r.ReadSByte())
            Assert.Equal(moment, r.ReadDateTime())
            ' After the eight-byte DateTime the cursor is at 24, and LastPosition keeps 16, where
            ' that read began, for SeekBack to return to.
            Assert.Equal(24UL, r.Position)
            Assert.Equal(16UL, r.LastPosition)
            r.SeekBack()
            Assert.Equal(moment, r.PeekDateTime())
            Assert.Equal(16UL, r.Position)
        Next
    End Sub

    <Fact>
    Public Sub TextIsWrittenAndReadAsAsciiAndUnicode()
        Dim r As New ItemRepository(New Byte(5) {})
        r.WriteString("Hi", ItemRepository.StringType.ASCII)
        r.WriteString("Hé", ItemRepository.StringType.Unicode)
        ' ASCII takes one byte per character and Unicode two, low byte first, so é (233) becomes
        ' 233, 0.
        Assert.Equal(New Byte() {72, 105, 72, 0, 233, 0}, r.Data)
        r.Position = 0
        ' The length passed to ReadString is in bytes, so two UTF-16 characters need 4.
        Assert.Equal("Hi", r.ReadString(ItemRepository.StringType.ASCII, 2))
        Assert.Equal("Hé", r.ReadString(ItemRepository.StringType.Unicode, 4))

        Dim big As New ItemRepository(New Byte(3) {}, ItemRepository.Endian.BigEndian)
        big.WriteString("Hé", ItemRepository.StringType.Unicode)
        big.Position = 0
        Assert.Equal("Hé", big.ReadString(ItemRepository.StringType.Unicode, 4))
    End Sub

    <Fact>
    Public Sub SearchFindsFirstAndLastPlaceAndReplaceWritesEveryHitAlike()
        Dim r As New ItemRepository(Text.Encoding.ASCII.GetBytes("abcabcz"), ItemRepository.Endian.BigEndian)
        ' Hits come back as ascending start offsets, and z followed by a finds nothing.
        Assert.Equal(New Long() {0, 3}, r.SearchBytes(New Byte() {97, 98}))
        Assert.Equal(New Long() {5}, r.SearchBytes(New Byte() {99, 122}))
        Assert.Equal(New Long() {0}, r.SearchString("ab", ItemRepository.StringType.ASCII, firstOnly:=True))
        Assert.Empty(r.SearchBytes(New Byte() {122, 97}))

        Dim replacement As Byte() = Text.Encoding.ASCII.GetBytes("xy")
        ' With this big-endian repository, each hit receives the replacement reversed (xy as yx),
        ' and the caller's array is left unchanged.
        Assert.Equal(2, r.SearchAndReplace(replacement, New Byte() {97, 98}))
        Assert.Equal("yxcyxcz", Text.Encoding.ASCII.GetString(r.Data))
        Assert.Equal("xy", Text.Encoding.ASCII.GetString(replacement))
    End Sub

    <Fact>
    Public Sub InsertAndRemoveChangeTheLength()
        Dim r As New ItemRepository(New Byte() {1, 2, 3, 4})
        r.Insert(New Byte() {8, 9}, 1UI)
        Assert.Equal(New Byte() {1, 8, 9, 2, 3, 4}, r.Data)
        r.Remove(0UI, 2UI)
        Assert.Equal(New Byte() {9, 2, 3, 4}, r.Data)
    End Sub

    <Fact>
    Public Sub MisuseIsRefused()
        Dim r As New ItemRepository(New Byte(3) {})
        ' Assert.Throws matches the exact type, so each misuse must raise a plain Exception.
        Assert.Throws(Of Exception)(Sub() r.Position = 5UL)
        Assert.Throws(Of Exception)(Sub() r.Data = New Byte() {})
        r.Dispose()
        Assert.Throws(Of Exception)(Function() r.ReadInt32())
    End Sub
End Class
