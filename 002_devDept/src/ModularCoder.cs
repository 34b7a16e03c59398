/// Codes signed deltas modulo a range with adaptive arithmetic models.
sealed class ModularCoder {
	private uint lastBitLength;
	private uint contextCount;
	private uint directBits;
	private uint bits;
	private uint range;
	private uint bitCount;
	private uint modulus;
	private int minDelta;
	private int maxDelta;
	private BitWriter writer;
	private BitReader reader;
	private AdaptiveContext[] contexts;
	private AdaptiveContext[] magnitudeModels;
	private AdaptiveRateModel zeroModel;

	public ModularCoder(BitWriter writer_,uint bits_=16u,uint contextCount_=1u,uint directBits_=8u,uint range_=0u) {
		writer=writer_;
		reader=null;
		Initialize(bits_,contextCount_,directBits_,range_);
	}

	public ModularCoder(BitReader reader_,uint bits_=16u,uint contextCount_=1u,uint directBits_=8u,uint range_=0u) {
		writer=null;
		reader=reader_;
		Initialize(bits_,contextCount_,directBits_,range_);
	}

	private void Initialize(uint bits_,uint contextCount_,uint directBits_,uint range_) {
		bits=bits_;
		contextCount=contextCount_;
		directBits=directBits_;
		range=range_;

		// bitCount is the bit width of range, less one when range is a power of two: range 10
		// gives 4 bits and deltas -5..4, range 8 gives 3 bits and deltas -4..3.
		if(range_!=0u) {
			bitCount=0u;
			modulus=range_;

			while(range_!=0u) {
				range_>>=1;
				bitCount++;
			}

			if((int)modulus==1<<((int)bitCount-1)) {
				bitCount--;
			}

			minDelta=-(int)(modulus/2u);
			maxDelta=(int)(minDelta+(long)modulus-1L);
		} else if(bits_!=0u&&bits_<32u) {
			bitCount=bits_;
			modulus=1u<<(int)bits_;
			minDelta=-(int)(modulus/2u);
			maxDelta=(int)(minDelta+(long)modulus-1L);
		} else {
			// With modulus 0, the wrap steps in EncodeDelta and DecodeDelta add or subtract
			// nothing.
			bitCount=32u;
			modulus=0u;
			minDelta=int.MinValue;
			maxDelta=int.MaxValue;
		}

		lastBitLength=0u;
		contexts=null;
		magnitudeModels=null;
	}

	/// <summary>
	/// Models are built on the first call and all of them are reset on each call. ReadContexts
	/// builds the same models, so both sides need the same parameters and reset points. A context
	/// model has one symbol per bit length 0..bitCount; a magnitude model has 2^b symbols, capped
	/// at 2^directBits.
	/// </summary>
	public void WriteContexts() {
		if(contexts==null) {
			contexts=new AdaptiveContext[contextCount];

			for(uint i=0u;i<contextCount;i++) {
				contexts[i]=writer.CreateModel(bitCount+1u);
			}

			magnitudeModels=new AdaptiveContext[bitCount+1u];
			zeroModel=writer.CreateBitModel();

			for(uint b=1u;b<=bitCount;b++) {
				if(b<=directBits) {
					magnitudeModels[b]=writer.CreateModel(1u<<(int)b);
				} else {
					magnitudeModels[b]=writer.CreateModel(1u<<(int)directBits);
				}
			}
		}

		for(uint c=0u;c<contextCount;c++) {
			writer.ResetModel(contexts[c],null);
		}

		writer.ResetModel(zeroModel);

		for(uint d=1u;d<=bitCount;d++) {
			writer.ResetModel(magnitudeModels[d],null);
		}
	}

	public void EncodeDelta(int predicted,int actual,uint context) {
		int delta=actual-predicted;

		// Wraps delta into [minDelta, maxDelta]: with modulus 10, predicted 1 and actual 9 give 8,
		// sent as -2.
		if(delta<minDelta) {
			delta+=(int)modulus;
		} else if(delta>maxDelta) {
			delta-=(int)modulus;
		}

		EncodeValue(delta,contexts[context]);
	}

	public void ReadContexts() {
		if(contexts==null) {
			contexts=new AdaptiveContext[contextCount];

			for(uint i=0u;i<contextCount;i++) {
				contexts[i]=reader.CreateModel(bitCount+1u);
			}

			magnitudeModels=new AdaptiveContext[bitCount+1u];
			zeroModel=reader.CreateBitModel();

			for(uint b=1u;b<=bitCount;b++) {
				if(b<=directBits) {
					magnitudeModels[b]=reader.CreateModel(1u<<(int)b);
				} else {
					magnitudeModels[b]=reader.CreateModel(1u<<(int)directBits);
				}
			}
		}

		for(uint c=0u;c<contextCount;c++) {
			reader.ResetModel(contexts[c],null);
		}

		reader.ResetModel(zeroModel);

		for(uint d=1u;d<=bitCount;d++) {
			reader.ResetModel(magnitudeModels[d],null);
		}
	}

	public int DecodeDelta(int predicted,uint context) {
		int value=predicted+DecodeValue(contexts[context]);

		// Folds prediction plus delta back into [0, modulus): 1 + (-2) = -1 becomes 9.
		if(value<0) {
			value+=(int)modulus;
		} else if((uint)value>=modulus) {
			value-=(int)modulus;
		}

		return value;
	}

	/// <summary>
	/// Holds the bit length written or read by the most recent EncodeValue or DecodeValue.
	/// </summary>
	public uint LastBitLength() {
		return lastBitLength;
	}

	private void EncodeValue(int value,AdaptiveContext context) {
		lastBitLength=0u;

		// Length comes from value-1 for positives and -value otherwise: 5 needs 3 bits, -2 needs 2
		// bits and 0 needs none.
		uint c=(uint)(value<=0?-value:value-1);

		while(c!=0u) {
			c>>=1;
			lastBitLength++;
		}

		writer.Encode(context,lastBitLength);

		// Within length n, positives map to the upper half and negatives to the lower: with n = 3,
		// 5 becomes 4 and -5 becomes 2, and DecodeValue reverses this.
		if(lastBitLength!=0u) {
			if(lastBitLength<32u) {
				if(value<0) {
					value+=(1<<(int)lastBitLength)-1;
				} else {
					value--;
				}

				if(lastBitLength<=directBits) {
					writer.Encode(magnitudeModels[lastBitLength],(uint)value);
					return;
				}

				// Beyond directBits only the top directBits bits go through the model and the low
				// extraBits are written raw; directBits 8 with length 11 sends 3 raw bits.
				int extraBits=(int)(lastBitLength-directBits);
				c=(uint)value&((1u<<extraBits)-1u);
				value>>=extraBits;

				writer.Encode(magnitudeModels[lastBitLength],(uint)value);
				writer.WriteBits(extraBits,c);
				return;
			}
		} else {
			// Length 0 means the value is 0, which is still sent through zeroModel.
			writer.Encode(zeroModel,(uint)value);
		}
	}

	private int DecodeValue(AdaptiveContext context) {
		lastBitLength=reader.Decode(context);

		int value;

		if(lastBitLength!=0u) {
			if(lastBitLength<32u) {
				if(lastBitLength<=directBits) {
					value=(int)reader.Decode(magnitudeModels[lastBitLength]);
				} else {
					uint extraBits=lastBitLength-directBits;
					value=(int)reader.Decode(magnitudeModels[lastBitLength]);
					int low=(int)reader.ReadBits(extraBits);
					value=value<<(int)extraBits|low;
				}

				if(value>=1<<((int)lastBitLength-1)) {
					value++;
				} else {
					value-=(1<<(int)lastBitLength)-1;
				}
			} else {
				// A length of 32 carries no payload; it decodes as minDelta.
				value=minDelta;
			}
		} else {
			value=(int)reader.Decode(zeroModel);
		}

		return value;
	}
}
