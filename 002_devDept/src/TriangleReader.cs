using System;
using System.IO;

sealed class TriangleReader : ReadOperation {

	public override void Visit(BinaryBuffer data) {
		byte[] b=new byte[6];

		// A triangle is three 16-bit indices in six bytes; a stream that ends sooner throws.
		if(ReadFully(stream,b,b.Length)!=b.Length)
			throw new EndOfStreamException();

		data.Values[0]=BitConverter.ToUInt16(b,0);
		data.Values[1]=BitConverter.ToUInt16(b,2);
		data.Values[2]=BitConverter.ToUInt16(b,4);
	}
}
