' Wraps a byte array and reads, peeks, writes, inserts, removes and searches binary values in it,
' keeping a cursor in mPosition. Typed reads and writes all funnel through ReadBytes, PeekBytes
' and WriteBytes, which copy the span at the cursor and reverse it for BigEndian; BitConverter
' then converts in the machine's own byte order. ReadBytes and WriteBytes save the old cursor in
' mLastPosition so SeekBack can undo one step, while Peek methods leave both untouched. Searches
' run the private SearchBytes on a new thread kept in mSearchThread while the caller spins until
' it stops running. mEndianness is the default order for every overload without one, and it also
' picks the byte order of Unicode text.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

Public NotInheritable Class ItemRepository
	Implements IDisposable
	''' <summary>
	''' The constructor and the Data setter store the caller's array itself, so writes show through
	''' it; Insert and Remove replace it via Array.Resize, after which the caller's array no longer
	''' follows.
	''' </summary>
	Private mBuffer As Byte() = Nothing


	''' <summary>
	''' Selects the encoding in GetStringBytes and GetStringFromBytes; Hex text takes two characters
	''' per byte.
	''' </summary>
	Public Enum StringType
		ASCII = 0
		Unicode = 1
		Hex = 2
	End Enum
	Public Enum ByteModificationType
		Overwrite = 0
		Insert = 1
	End Enum
	Public Enum Endian
		BigEndian = 0
		LittleEndian = 1
	End Enum


	Public Enum DataType
		[Byte] = 0
		[SByte] = 1
		Int16 = 2
		UInt16 = 3
		Int24 = 4
		UInt24 = 5
		Int32 = 6
		UInt32 = 7
		Int64 = 8
		UInt64 = 9
		[Single] = 10
	End Enum

	''' <summary>
	''' Held as ULong but turned into Integer with CInt wherever it indexes the array, so only the
	''' Integer range is usable.
	''' </summary>
	Private mPosition As ULong = 0
	''' <summary>
	''' Set only by ReadBytes and WriteBytes; ReadByte, WriteByte and WriteSByte leave it alone.
	''' </summary>
	Private mLastPosition As ULong = 0
	Private mDisposed As Boolean = False
	Private mEndianness As Endian
	''' <summary>
	''' Shared by all search methods; each new search overwrites it, so one instance runs one search
	''' at a time.
	''' </summary>
	Private mSearchThread As Thread


	''' <summary>
	''' Unlike the Data setter, this accepts Nothing or an empty array without a check.
	''' </summary>
	Public Sub New(ByVal data As Byte(), Optional ByVal order As Endian = Endian.LittleEndian)
		mBuffer = data
		mEndianness = order
		mDisposed = False
	End Sub


	''' <summary>
	''' Copies count bytes from the cursor, reverses them for BigEndian and advances. Example:
	''' buffer 01 02 at position 0, ReadBytes(2, BigEndian) gives 02 01 and position 2. If the span
	''' runs past the end, Array.Copy throws before the cursor moves.
	''' </summary>
	Public Function ReadBytes(ByVal count As Integer, ByVal order As Endian) As Byte()
		If mDisposed = True Then
			Throw New Exception(StringTable.GetString(182))
		End If
		Dim result As Byte() = New Byte(count - 1) {}
		mLastPosition = mPosition
		Array.Copy(mBuffer, CInt(mPosition), result, 0, count)
		mPosition = CULng(CInt(mPosition) + count)
		If (order = Endian.BigEndian) Then
			Array.Reverse(result)
		End If
		Return result
	End Function

	Public Function ReadBytes(ByVal count As Integer) As Byte()
		Return ReadBytes(count, mEndianness)
	End Function

	''' <summary>
	''' Bypasses ReadBytes, so there is no disposed check and mLastPosition keeps the position from
	''' the last ReadBytes or WriteBytes.
	''' </summary>
	Public Function ReadByte() As Byte
		Dim value As Byte = mBuffer(CInt(mPosition))
		mPosition = CULng(mPosition + 1)
		Return value
	End Function

	Public Function ReadBoolean() As Boolean
		Return Convert.ToBoolean(ReadByte())
	End Function

	''' <summary>
	''' Shifting left 24 puts the byte at the top and the arithmetic right shift sign-extends it: FF
	''' gives -1, 7F gives 127.
	''' </summary>
	Public Function ReadSByte() As SByte
		Return CSByte(CInt(ReadByte()) << 24 >> 24)
	End Function

	''' <summary>
	''' For BigEndian, stored bytes 12 34 are reversed to 34 12, which ToUInt16 on a little-endian
	''' machine reads as 0x1234.
	''' </summary>
	Public Function ReadUInt16(ByVal order As Endian) As UShort
		Return BitConverter.ToUInt16(ReadBytes(2, order), 0)
	End Function

	Public Function ReadInt16(ByVal order As Endian) As Short
		Return BitConverter.ToInt16(ReadBytes(2, order), 0)
	End Function

	Public Function ReadUInt16() As UShort
		Return ReadUInt16(mEndianness)
	End Function

	Public Function ReadInt16() As Short
		Return ReadInt16(mEndianness)
	End Function

	''' <summary>
	''' After any reversal bytes(0) is the lowest byte. The three bytes are packed into the top of
	''' an Integer and shifted right 8, which sign-extends: FF FF FF gives -1, 56 34 12 gives
	''' 0x123456.
	''' </summary>
	Public Function ReadInt24(ByVal order As Endian) As Integer
		Dim bytes As Byte() = ReadBytes(3, order)
		Return (CInt(bytes(2)) << 24 Or CInt(bytes(1)) << 16 Or CInt(bytes(0)) << 8) >> 8
	End Function

	''' <summary>
	''' Same layout without sign extension, so FF FF FF gives 16777215.
	''' </summary>
	Public Function ReadUInt24(ByVal order As Endian) As UInteger
		Dim bytes As Byte() = ReadBytes(3, order)
		Return CUInt(bytes(2)) << 16 Or CUInt(bytes(1)) << 8 Or bytes(0)
	End Function

	Public Function ReadInt24() As Integer
		Return ReadInt24(mEndianness)
	End Function

	Public Function ReadUInt24() As UInteger
		Return ReadUInt24(mEndianness)
	End Function

	Public Function ReadInt32(ByVal order As Endian) As Integer
		Return BitConverter.ToInt32(ReadBytes(4, order), 0)
	End Function

	Public Function ReadUInt32(ByVal order As Endian) As UInteger
		Return BitConverter.ToUInt32(ReadBytes(4, order), 0)
	End Function

	Public Function ReadInt32() As Integer
		Return ReadInt32(mEndianness)
	End Function

	Public Function ReadUInt32() As UInteger
		Return ReadUInt32(mEndianness)
	End Function

	Public Function ReadInt64(ByVal order As Endian) As Long
		Return BitConverter.ToInt64(ReadBytes(8, order), 0)
	End Function

	Public Function ReadUInt64(ByVal order As Endian) As ULong
		Return BitConverter.ToUInt64(ReadBytes(8, order), 0)
	End Function

	Public Function ReadInt64() As Long
		Return BitConverter.ToInt64(ReadBytes(8, mEndianness), 0)
	End Function

	Public Function ReadUInt64() As ULong
		Return BitConverter.ToUInt64(ReadBytes(8, mEndianness), 0)
	End Function

	''' <summary>
	''' FromBinary undoes the ToBinary used by WriteDateTime, so the DateTime kind comes back too.
	''' </summary>
	Public Function ReadDateTime(ByVal order As Endian) As DateTime
		Return DateTime.FromBinary(ReadInt64(order))
	End Function

	Public Function ReadDateTime() As DateTime
		Return DateTime.FromBinary(ReadInt64(mEndianness))
	End Function

	Public Function ReadSingle(ByVal order As Endian) As Single
		Return BitConverter.ToSingle(ReadBytes(4, order), 0)
	End Function

	Public Function ReadSingle() As Single
		Return ReadSingle(mEndianness)
	End Function

	''' <summary>
	''' count is in bytes, not characters, so Unicode needs two per character. BigEndian reverses
	''' the whole span before decoding: ASCII bytes 41 42 read as "BA". Unicode byte order comes
	''' from mEndianness, not from order.
	''' </summary>
	Public Function ReadString(ByVal kind As StringType, ByVal count As Integer, ByVal order As Endian) As String
		Return GetStringFromBytes(ReadBytes(count, order), kind)
	End Function

	Public Function ReadString(ByVal kind As StringType, ByVal count As Integer) As String
		Return ReadString(kind, count, mEndianness)
	End Function

	''' <summary>
	''' Uses Array.IndexOf to jump to the next occurrence of the first pattern byte, then compares
	''' the whole window. The loop condition keeps each window ending at or before endOffset, which
	''' is exclusive. An empty pattern fails at pattern(0).
	''' </summary>
	Private Sub SearchBytes(ByVal pattern As Byte(), ByVal origin As Integer, ByVal firstOnly As Boolean, ByVal endOffset As Integer, ByVal results As List(Of Long))
		Dim offset As Integer = Array.IndexOf(Of Byte)(mBuffer, pattern(0), origin)
		While offset >= 0 AndAlso offset <= endOffset - pattern.Length
			If results.Count > 0 AndAlso firstOnly Then
				Exit While
			End If
			Dim found As Byte() = New Byte(pattern.Length - 1) {}
			Buffer.BlockCopy(mBuffer, offset, found, 0, pattern.Length)
			If CompareBytes(found, pattern) Then
				results.Add(offset)
				' After a match the scan resumes past it, so matches never overlap: AA AA in AA AA
				' AA yields only offset 0.
				offset = Array.IndexOf(Of Byte)(mBuffer, pattern(0), offset + pattern.Length)
			Else : offset = Array.IndexOf(Of Byte)(mBuffer, pattern(0), offset + 1)
			End If
			' Stops right after the first match when firstOnly is set.
			If results.Count > 0 AndAlso firstOnly Then
				Exit While
			End If
		End While
		If mSearchThread.ThreadState = ThreadState.Running Then mSearchThread.Abort()
	End Sub
	''' <summary>
	''' endOffset -1 means the buffer's length. The caller blocks in the spin loop while the worker
	''' thread fills results, then returns the offsets in ascending order.
	''' </summary>
	Public Function SearchBytes(ByVal pattern As Byte(), Optional ByVal origin As Integer = 0, Optional ByVal firstOnly As Boolean = False, Optional ByVal endOffset As Integer = -1) As List(Of Long)
		Dim results As List(Of Long) = New List(Of Long)()

		If endOffset = -1 Then
			endOffset = mBuffer.Length
		End If
		mSearchThread = New Thread(Sub() SearchBytes(pattern, origin, firstOnly, endOffset, results))
		mSearchThread.Start()
		Dim state As ThreadState
		Do
			state = mSearchThread.ThreadState
		Loop While state = ThreadState.Running
		Return results
	End Function

	''' <summary>
	''' The text is converted by GetStringBytes on the search thread, so Hex text must pass
	''' StringIsHex and Unicode byte order follows mEndianness.
	''' </summary>
	Public Function SearchString(ByVal text As String, ByVal kind As StringType, Optional ByVal origin As Integer = 0, Optional ByVal firstOnly As Boolean = False, Optional ByVal endOffset As Integer = -1) As List(Of Long)
		If endOffset = -1 Then
			endOffset = mBuffer.Length
		End If
		Dim results As List(Of Long) = New List(Of Long)()

		mSearchThread = New Thread(Sub() SearchBytes(GetStringBytes(text, kind), origin, firstOnly, endOffset, results))
		mSearchThread.Start()
		Dim state As ThreadState
		Do
			state = mSearchThread.ThreadState
		Loop While state = ThreadState.Running
		Return results
	End Function


	''' <summary>
	''' Same copy and reversal as ReadBytes, but mPosition and mLastPosition stay as they were.
	''' </summary>
	Public Function PeekBytes(ByVal count As Integer, ByVal order As Endian) As Byte()
		If mDisposed = True Then
			Throw New Exception(StringTable.GetString(182))
		End If
		Dim result As Byte() = New Byte(count - 1) {}
		Array.Copy(mBuffer, CInt(mPosition), result, 0, count)
		If order = Endian.BigEndian Then
			Array.Reverse(result)
		End If
		Return result
	End Function

	Public Function PeekBytes(ByVal count As Integer) As Byte()
		Return PeekBytes(count, mEndianness)
	End Function

	Public Function PeekByte() As Byte
		Return mBuffer(CInt(mPosition))
	End Function

	Public Function PeekSByte() As SByte
		Return CSByte(CInt(PeekByte()) << 24 >> 24)
	End Function

	Public Function PeekUInt16(ByVal order As Endian) As UShort
		Return BitConverter.ToUInt16(PeekBytes(2, order), 0)
	End Function

	Public Function PeekInt16(ByVal order As Endian) As Short
		Return BitConverter.ToInt16(PeekBytes(2, order), 0)
	End Function

	Public Function PeekUInt16() As UShort
		Return PeekUInt16(mEndianness)
	End Function

	Public Function PeekInt16() As Short
		Return PeekInt16(mEndianness)
	End Function

	''' <summary>
	''' Same packing and sign extension as ReadInt24.
	''' </summary>
	Public Function PeekInt24(ByVal order As Endian) As Integer
		Dim bytes As Byte() = PeekBytes(3, order)
		Return (CInt(bytes(2)) << 24 Or CInt(bytes(1)) << 16 Or CInt(bytes(0)) << 8) >> 8
	End Function

	Public Function PeekUInt24(ByVal order As Endian) As UInteger
		Dim bytes As Byte() = PeekBytes(3, order)
		Return CUInt(bytes(2)) << 16 Or CUInt(bytes(1)) << 8 Or bytes(0)
	End Function

	Public Function PeekInt24() As Integer
		Return PeekInt24(mEndianness)
	End Function

	Public Function PeekUInt24() As UInteger
		Return PeekUInt24(mEndianness)
	End Function

	Public Function PeekInt32(ByVal order As Endian) As Integer
		Return BitConverter.ToInt32(PeekBytes(4, order), 0)
	End Function

	Public Function PeekUInt32(ByVal order As Endian) As UInteger
		Return BitConverter.ToUInt32(PeekBytes(4, order), 0)
	End Function

	Public Function PeekInt32() As Integer
		Return PeekInt32(mEndianness)
	End Function

	Public Function PeekUInt32() As UInteger
		Return PeekUInt32(mEndianness)
	End Function

	Public Function PeekInt64(ByVal order As Endian) As Long
		Return BitConverter.ToInt64(PeekBytes(8, order), 0)
	End Function

	Public Function PeekUInt64(ByVal order As Endian) As ULong
		Return BitConverter.ToUInt64(PeekBytes(8, order), 0)
	End Function

	Public Function PeekInt64() As Long
		Return BitConverter.ToInt64(PeekBytes(8, mEndianness), 0)
	End Function

	Public Function PeekUInt64() As ULong
		Return BitConverter.ToUInt64(PeekBytes(8, mEndianness), 0)
	End Function

	Public Function PeekDateTime(ByVal order As Endian) As DateTime
		Return DateTime.FromBinary(PeekInt64(order))
	End Function

	Public Function PeekDateTime() As DateTime
		Return DateTime.FromBinary(PeekInt64(mEndianness))
	End Function

	Public Function PeekSingle(ByVal order As Endian) As Single
		Return BitConverter.ToSingle(PeekBytes(4, order), 0)
	End Function

	Public Function PeekSingle() As Single
		Return BitConverter.ToSingle(PeekBytes(4, mEndianness), 0)
	End Function

	Public Function PeekString(ByVal kind As StringType, ByVal count As Integer, ByVal order As Endian) As String
		Return GetStringFromBytes(PeekBytes(count, order), kind)
	End Function

	Public Function PeekString(ByVal kind As StringType, ByVal count As Integer) As String
		Return PeekString(kind, count, mEndianness)
	End Function


	''' <summary>
	''' Overwrites in place; the buffer never grows, so a span past its end makes Array.Copy throw.
	''' With BigEndian, sourceIndex counts into the reversed copy.
	''' </summary>
	Public Sub WriteBytes(ByVal data As Byte(), ByVal sourceIndex As Integer, ByVal order As Endian, ByVal destinationIndex As Integer, ByVal count As Integer)
		If mDisposed = True Then
			Throw New Exception(StringTable.GetString(233))
		End If
		If mBuffer Is Nothing OrElse mBuffer.Length = 0 Then
			Throw New Exception(StringTable.GetString(280))
		End If
		mLastPosition = mPosition
		' Array.Reverse works in place, so a big-endian write reverses a copy and leaves the
		' caller's own array as it was.
		If order = Endian.BigEndian Then
			data = CType(data.Clone(), Byte())
			Array.Reverse(data)
		End If
		Array.Copy(data, sourceIndex, mBuffer, destinationIndex, count)
		' The cursor moves by data.Length from where it was, whatever destinationIndex and count
		' are: at position 10, writing 4 bytes at index 0 leaves the cursor at 14.
		mPosition = CULng(CInt(mPosition) + data.Length)
	End Sub

	Public Sub WriteBytes(ByVal data As Byte(), ByVal order As Endian, ByVal destinationIndex As Integer)
		WriteBytes(data, 0, order, destinationIndex, data.Length)
	End Sub

	Public Sub WriteBytes(ByVal data As Byte(), ByVal order As Endian)
		WriteBytes(data, 0, order, CInt(mPosition), data.Length)
	End Sub

	Public Sub WriteBytes(ByVal data As Byte())
		WriteBytes(data, 0, mEndianness, CInt(mPosition), data.Length)
	End Sub


	''' <summary>
	''' Convert.ToByte gives 1 for True and 0 for False.
	''' </summary>
	Public Sub WriteBoolean(ByVal value As Boolean)
		Dim bytes As Byte() = New Byte(0) {}
		bytes(0) = Convert.ToByte(value)
		WriteBytes(bytes)
	End Sub

	''' <summary>
	''' value And 255 keeps the two's-complement byte, so -1 is stored as FF. Like WriteByte, this
	''' skips the disposed check and mLastPosition.
	''' </summary>
	Public Sub WriteSByte(ByVal value As SByte)
		mBuffer(CInt(mPosition)) = CByte(value And 255)
		mPosition = CULng(mPosition + 1)
	End Sub

	Public Sub WriteByte(ByVal value As Byte)
		mBuffer(CInt(mPosition)) = value
		mPosition = CULng(mPosition + 1)
	End Sub


	''' <summary>
	''' BitConverter gives the machine's order; WriteBytes reverses it for BigEndian, so on a
	''' little-endian machine 0x1234 is stored as 12 34.
	''' </summary>
	Public Sub WriteInt16(ByVal value As Short)
		Me.WriteBytes(BitConverter.GetBytes(value), mEndianness)
	End Sub

	Public Sub WriteUInt16(ByVal value As UShort)
		Me.WriteBytes(BitConverter.GetBytes(value), mEndianness)
	End Sub

	Public Sub WriteInt16(ByVal value As Short, ByVal order As Endian)
		Me.WriteBytes(BitConverter.GetBytes(value), order)
	End Sub

	Public Sub WriteUInt16(ByVal value As UShort, ByVal order As Endian)
		Me.WriteBytes(BitConverter.GetBytes(value), order)
	End Sub


	Public Sub WriteInt24(ByVal value As Integer)
		Me.WriteBytes(GetInt24Bytes(value), mEndianness)
	End Sub

	Public Sub WriteUInt24(ByVal value As UInteger)
		' Xor with 0x800000, then subtracting 0x800000, moves the unsigned value into the signed
		' range without changing its low 24 bits. Example: 0xFFFFFF gives 0x7FFFFF - 0x800000 =
		' -1, written FF FF FF; 1 gives 0x800001 - 0x800000 = 1. Anything above 0xFFFFFF stays out
		' of range and GetInt24Bytes throws.
		Me.WriteBytes(GetInt24Bytes(CInt(value Xor &H800000UI) - &H800000), mEndianness)
	End Sub

	Public Sub WriteInt24(ByVal value As Integer, ByVal order As Endian)
		Me.WriteBytes(GetInt24Bytes(value), order)
	End Sub

	Public Sub WriteUInt24(ByVal value As UInteger, ByVal order As Endian)
		Me.WriteBytes(GetInt24Bytes(CInt(value Xor &H800000UI) - &H800000), order)
	End Sub


	Public Sub WriteInt32(ByVal value As Integer)
		Me.WriteBytes(BitConverter.GetBytes(value), mEndianness)
	End Sub

	Public Sub WriteUInt32(ByVal value As UInteger)
		Me.WriteBytes(BitConverter.GetBytes(value), mEndianness)
	End Sub

	Public Sub WriteInt32(ByVal value As Integer, ByVal order As Endian)
		Me.WriteBytes(BitConverter.GetBytes(value), order)
	End Sub

	Public Sub WriteUInt32(ByVal value As UInteger, ByVal order As Endian)
		Me.WriteBytes(BitConverter.GetBytes(value), order)
	End Sub


	Public Sub WriteInt64(ByVal value As Long)
		Me.WriteBytes(BitConverter.GetBytes(value), mEndianness)
	End Sub

	Public Sub WriteUInt64(ByVal value As ULong)
		Me.WriteBytes(BitConverter.GetBytes(value), mEndianness)
	End Sub

	Public Sub WriteInt64(ByVal value As Long, ByVal order As Endian)
		Me.WriteBytes(BitConverter.GetBytes(value), order)
	End Sub

	Public Sub WriteUInt64(ByVal value As ULong, ByVal order As Endian)
		Me.WriteBytes(BitConverter.GetBytes(value), order)
	End Sub

	''' <summary>
	''' ToBinary packs the ticks and the kind into one Int64, which ReadDateTime decodes.
	''' </summary>
	Public Sub WriteDateTime(ByVal value As DateTime)
		Me.WriteInt64(value.ToBinary())
	End Sub

	Public Sub WriteDateTime(ByVal value As DateTime, ByVal order As Endian)
		Me.WriteInt64(value.ToBinary(), order)
	End Sub


	Public Sub WriteSingle(ByVal value As Single)
		Me.WriteBytes(BitConverter.GetBytes(value), mEndianness)
	End Sub

	Public Sub WriteSingle(ByVal value As Single, ByVal order As Endian)
		Me.WriteBytes(BitConverter.GetBytes(value), order)
	End Sub


	''' <summary>
	''' No length or terminator is written, so a reader must know the byte count. BigEndian order
	''' also reverses the whole encoded span.
	''' </summary>
	Public Sub WriteString(ByVal text As String, ByVal kind As StringType)
		Me.WriteBytes(GetStringBytes(text, kind), mEndianness)
	End Sub

	Public Sub WriteString(ByVal text As String, ByVal kind As StringType, ByVal order As Endian)
		Me.WriteBytes(GetStringBytes(text, kind), order)
	End Sub


	''' <summary>
	''' Overwrites count zero bytes at the cursor rather than growing the buffer; a count of 0
	''' writes nothing but still sets mLastPosition.
	''' </summary>
	Public Sub FillStream(ByVal count As Integer)
		Dim bytes As Byte() = New Byte(count - 1) {}
		Me.WriteBytes(bytes)
	End Sub


	''' <summary>
	''' The setter allows 0 up to Length inclusive, where Length marks the end; values too large for
	''' Integer fail in CInt first.
	''' </summary>
	Public Property Position() As ULong
		Get
			Return mPosition
		End Get
		Set(ByVal value As ULong)
			If CInt(value) = -1 OrElse CInt(value) > mBuffer.Length Then
				Throw New Exception(StringTable.GetString(313))
			End If
			mPosition = value
		End Set
	End Property

	Public ReadOnly Property LastPosition() As ULong
		Get
			Return mLastPosition
		End Get
	End Property

	''' <summary>
	''' The setter keeps the cursor, so the cursor can end up past the end of a shorter new array.
	''' </summary>
	Public Property Data() As Byte()
		Get
			Return mBuffer
		End Get
		Set(ByVal value As Byte())
			If value Is Nothing OrElse value.Length = 0 Then
				Throw New Exception(StringTable.GetString(402))
			End If
			mBuffer = value
		End Set
	End Property

	Public Property Endianness() As Endian
		Get
			Return mEndianness
		End Get
		Set(ByVal value As Endian)
			mEndianness = value
		End Set
	End Property


	''' <summary>
	''' Changes after Insert and Remove, since they resize the array.
	''' </summary>
	Public ReadOnly Property Length() As Long
		Get
			Return mBuffer.Length
		End Get
	End Property


	''' <summary>
	''' Nothing on either side gives False, even when both are Nothing.
	''' </summary>
	Public Function CompareBytes(ByVal first As Byte(), ByVal second As Byte()) As Boolean
		If first Is Nothing OrElse second Is Nothing Then Return False
		If first.Length <> second.Length Then Return False
		For index As Integer = 0 To first.Length - 1
			If first(index) <> second(index) Then
				Return False
			End If
		Next
		Return True
	End Function


	''' <summary>
	''' Accepts the signed 24-bit range, -2^23 to 2^23-1. Output is least significant byte first,
	''' as BitConverter gives it: 0x123456 gives 56 34 12, and -1 gives FF FF FF. WriteUInt24 maps
	''' 0x800000 to 0xFFFFFF onto -2^23 to -1, which have the same three bytes.
	''' </summary>
	Public Function GetInt24Bytes(ByVal value As Integer) As Byte()
		If value < -8388608 OrElse value > 8388607 Then
			Throw New Exception(StringTable.GetString(445))
		End If
		Dim bytes As Byte() = New Byte(2) {}
		bytes(0) = CByte(value And 255)
		bytes(1) = CByte((value >> 8) And 255)
		bytes(2) = CByte((value >> 16) And 255)
		Return bytes
	End Function


	''' <summary>
	''' Calling this twice does not step back further, because mLastPosition itself is not changed.
	''' </summary>
	Public Sub SeekBack()
		mPosition = mLastPosition
	End Sub

	Public Sub SeekBack(ByVal count As Integer)
		' Moving below zero makes CULng of a negative value throw, and the cursor is left
		' unchanged.
		mPosition = CULng(CInt(mPosition) - count)
	End Sub


	''' <summary>
	''' Grows the array by count, shifts the tail right and copies data into the gap; mPosition is
	''' not adjusted. Example: 01 02 03 with Insert(AA BB, 0, 1, 2) becomes 01 02 03 00 00, then 01
	''' 02 03 02 03, then 01 AA BB 02 03. Array.Copy handles the overlapping shift correctly.
	''' </summary>
	Public Sub Insert(ByVal data As Byte(), ByVal sourceIndex As UInteger, ByVal offset As UInteger, ByVal count As UInteger)
		Array.Resize(Of Byte)(mBuffer, CInt(mBuffer.Length + count))
		Array.Copy(mBuffer, offset, mBuffer, CInt(offset + count), CInt(mBuffer.Length - offset - count))
		Array.Copy(data, sourceIndex, mBuffer, offset, count)
	End Sub
	Public Sub Insert(ByRef data As Byte(), ByVal offset As UInteger)
		Insert(data, 0, offset, CUInt(data.Length))
	End Sub


	''' <summary>
	''' Shifts the tail left over the removed span, then trims the array: 01 AA BB 02 03 with
	''' Remove(1, 2) gives 01 02 03. mPosition is not adjusted.
	''' </summary>
	Public Sub Remove(ByVal offset As UInteger, ByVal count As UInteger)
		Array.Copy(mBuffer, CInt(offset + count), mBuffer, offset, CInt(mBuffer.Length - (offset + count)))
		Array.Resize(Of Byte)(mBuffer, CInt(mBuffer.Length - count))
	End Sub


	''' <summary>
	''' Unicode byte order follows mEndianness; a kind not listed returns Nothing.
	''' </summary>
	Public Function GetStringBytes(ByVal text As String, ByVal kind As StringType) As Byte()
		Select Case kind
			Case StringType.ASCII
				Return Encoding.ASCII.GetBytes(text)
			Case StringType.Hex
				If Not StringIsHex(text) Then
					Throw New Exception(StringTable.GetString(472))
				End If
				' StringIsHex has already ensured an even length, so dividing the length by 2 is
				' exact; each two-character pair, prefixed with a StringTable string, is turned
				' into one byte by CByte.
				Dim bytes As Byte() = New Byte(CInt(text.Length / 2 - 1)) {}
				For index As Integer = 0 To CInt(text.Length / 2 - 1)
					bytes(index) = CByte(StringTable.GetString(511) & text.Substring(index * 2, 2))
				Next
				Return bytes
			Case StringType.Unicode
				If mEndianness = Endian.BigEndian Then
					Return Encoding.BigEndianUnicode.GetBytes(text)
				End If
				Return Encoding.Unicode.GetBytes(text)
			Case Else
				Return Nothing
		End Select
	End Function

	''' <summary>
	''' Odd lengths are rejected before the regex from StringTable is tried.
	''' </summary>
	Public Function StringIsHex(ByVal text As String) As Boolean
		If text.Length Mod 2 <> 0 Then
			Return False
		End If
		Return New Regex(StringTable.GetString(516), RegexOptions.IgnoreCase).IsMatch(text)
	End Function

	Public Function GetStringFromBytes(ByVal data As Byte(), ByVal kind As StringType) As String
		Select Case kind
			Case StringType.ASCII
				Return Encoding.ASCII.GetString(data)
			Case StringType.Unicode
				If mEndianness = Endian.BigEndian Then
					Return Encoding.BigEndianUnicode.GetString(data)
				End If
				Return Encoding.Unicode.GetString(data)
			Case StringType.Hex
				' BitConverter.ToString gives uppercase pairs joined by hyphens; a StringTable
				' string is then removed from that text.
				Return BitConverter.ToString(data).Replace(StringTable.GetString(545), "")
			Case Else
				Return Nothing
		End Select
	End Function


	''' <summary>
	''' Searches the whole buffer and overwrites each match in place with replaceWith, which is
	''' reversed for BigEndian while searchFor is not. Lengths may differ: a longer replacement
	''' spills onto the following bytes, and a shorter one leaves the end of the match. Each write
	''' also moves the cursor by replaceWith.Length. Returns the number of matches replaced.
	''' </summary>
	Public Function SearchAndReplace(ByVal replaceWith As Byte(), ByVal searchFor As Byte(), ByVal order As Endian, Optional ByVal firstOnly As Boolean = False) As Integer
		Dim results As List(Of Long) = New List(Of Long)()
		mSearchThread = New Thread(Sub() SearchBytes(searchFor, 0, firstOnly, mBuffer.Length, results))
		mSearchThread.Start()
		Dim state As ThreadState
		Do
			state = mSearchThread.ThreadState
		Loop While state = ThreadState.Running
		If results.Count > 0 Then
			If firstOnly = True Then
				Me.WriteBytes(replaceWith, 0, order, CInt(results(0)), replaceWith.Length)
				Return 1
			Else
				For Each offset As Long In results
					Me.WriteBytes(replaceWith, 0, order, CInt(offset), replaceWith.Length)
				Next
			End If
			Return results.Count
		Else : Return 0
		End If
	End Function

	Public Function SearchAndReplace(ByVal replaceWith As Byte(), ByVal searchFor As Byte(), Optional ByVal firstOnly As Boolean = False) As Integer
		Return SearchAndReplace(replaceWith, searchFor, mEndianness, firstOnly)
	End Function


	''' <summary>
	''' Afterwards ReadBytes, PeekBytes and WriteBytes throw; GC.SuppressFinalize runs only on the
	''' first call.
	''' </summary>
	Public Sub Dispose() Implements System.IDisposable.Dispose
		mBuffer = Nothing
		If Not mDisposed Then
			GC.SuppressFinalize(Me)
		End If
		mDisposed = True
	End Sub
End Class
