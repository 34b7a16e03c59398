/// A 128bit signed integer made of a signed high part and an unsigned low part.
struct WideInt {
	private long _HighBytes;
	private ulong _LowBytes;

	/// <summary>
	/// Sign-extends: a negative long gets an all-ones high half, so -1 becomes (-1,
	/// ulong.MaxValue).
	/// </summary>
	public WideInt(long a) {
		_LowBytes = (ulong)a;

		if (a < 0)
		{
			_HighBytes = -1;

			return;
		}

		_HighBytes = 0;
	}

	public WideInt(long high, ulong low) {
		_LowBytes  = low;
		_HighBytes = high;
	}

	public WideInt(WideInt other) {
		_HighBytes = other._HighBytes;
		_LowBytes = other._LowBytes;
	}

	public bool IsNegative() {
		return _HighBytes < 0;
	}

	public static bool operator ==(WideInt a, WideInt b) {
		if (ReferenceEquals(a, b)) {
			return true;
		}

		if (((object)a == null) || ((object)b == null)) {
			return false;
		}

		return a._HighBytes == b._HighBytes && a._LowBytes == b._LowBytes;
	}

	public static bool operator !=(WideInt a, WideInt b) {
		return !(a == b);
	}

	public override bool Equals(object obj) {
		if (obj == null || !(obj is WideInt)) {
			return false;
		}

		WideInt value = (WideInt)obj;

		return value._HighBytes == _HighBytes && value._LowBytes == _LowBytes;
	}

	public override int GetHashCode() {
		return _HighBytes.GetHashCode() ^ _LowBytes.GetHashCode();
	}

	public static bool operator >(WideInt lhs, WideInt rhs) {
		// High halves compare signed and low halves unsigned, which matches two's-complement order
		// over all 128 bits.
		if (lhs._HighBytes!=rhs._HighBytes) {
			return lhs._HighBytes > rhs._HighBytes;
		}

		return lhs._LowBytes>rhs._LowBytes;
	}

	public static bool operator <(WideInt lhs, WideInt rhs) {
		if (lhs._HighBytes!=rhs._HighBytes) {
			return lhs._HighBytes < rhs._HighBytes;
		}

		return lhs._LowBytes<rhs._LowBytes;
	}

	public static WideInt operator +(WideInt lhs, WideInt rhs) {
		lhs._HighBytes += rhs._HighBytes;
		lhs._LowBytes  += rhs._LowBytes;

		// The low sum wrapped exactly when it ends below an addend: ulong.MaxValue plus 1 gives 0,
		// so 1 carries into the high half.
		if (lhs._LowBytes < rhs._LowBytes) {
			lhs._HighBytes++;
		}

		return lhs;
	}

	public static WideInt operator -(WideInt lhs, WideInt rhs) {
		return lhs + -rhs;
	}

	public static WideInt operator -(WideInt lhs) {
		// With a zero low half, ~0+1 carries into the high half, so only the high half is negated.
		if (lhs._LowBytes == 0) {
			return new WideInt(-lhs._HighBytes, 0UL);
		}

		return new WideInt(~lhs._HighBytes, ~lhs._LowBytes + 1UL);
	}

	public static explicit operator double(WideInt value) {
		if (value._HighBytes < 0)
		{
			if (value._LowBytes == 0)
			{
				return value._HighBytes * 18446744073709551616.0;
			}

			return -((~value._LowBytes + 1UL) + ~value._HighBytes * 18446744073709551616.0);
		}

		// 18446744073709551616.0 is 2^64, the weight of the high half.
		return value._LowBytes + value._HighBytes * 18446744073709551616.0;
	}

	public static WideInt Multiply(long lhs, long rhs) {
		bool resultNegative; // we need to know the sign in advance

		// The sign is fixed first because the magnitudes are multiplied unsigned.
		resultNegative = lhs < 0 != rhs< 0;

		// Multiply as if both are positive

		if (lhs < 0) {
			lhs = -lhs;
		}

		if (rhs < 0) {
			rhs = -rhs;
		}

		ulong lhsHi; // left-hand side high 32 bits

		lhsHi = (ulong)lhs >> 32;

		ulong lhsLo; // left-hand side low 32 bits

		lhsLo = (ulong)(lhs & 0xFFFFFFFFL);

		ulong rhsHi; // right-hand side high 32 bits

		rhsHi = (ulong)rhs >> 32;

		ulong rhsLo; // right-hand side low 32 bits

		rhsLo = (ulong)(rhs & 0xFFFFFFFFL);

		// split terms such that number = (high * HI_FACTOR) + low
		// can now multiply as normal using:
		// (a*b) = (aHi* HI_FACTOR + aLo)*(bHi* HI_FACTOR + bLo)
		//       = (aHi*bHi)* HI_FACTOR^2 + (aHi*bLo)* HI_FACTOR + (aLo*bLo)

		ulong lowFactor = lhsLo * rhsLo; // we need to calculate
		// After taking magnitudes both high halves are below 2^31, so each cross product stays
		// below 2^63 and their sum fits in 64 bits.
		ulong midFactor = lhsHi * rhsLo + lhsLo * rhsHi; // the result
		ulong hiFactor = lhsHi * rhsHi; // without overflow

		long hi; // hi 64 bits of the result

		// midFactor straddles bit 64: its top 32 bits go to hi, its bottom 32 bits to low.
		hi = (long)(hiFactor + (midFactor >> 32));

		ulong low; // low 64 bits of the result

		low = (midFactor << 32) + lowFactor;

		if (low < lowFactor) {
			// If the low portion is less than the low factor, is overflowed.
			// So carry the 1 over to the high portion

			hi++;
		}

		WideInt result;

		result = new WideInt(hi, low);

		if (!resultNegative)
		{
			return result;
		}

		return -result;
	}
}
