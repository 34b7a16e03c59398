using System.IO;


abstract internal class ReadOperation : EntityVisitor {
	protected Stream stream;
	
	protected ReadOperation() { }
	/// <summary>
	/// A null stream is refused with false, and any earlier stream is kept.
	/// </summary>
	public bool SetStream( Stream input ) {
		if( input == null )
			return false;
		this.stream = input;
		return true;
	}
	/// <summary>
	/// Reads count bytes into buffer, asking again after each short read, and returns how many
	/// came before the stream ended.
	/// </summary>
	internal static int ReadFully( Stream input, byte[] buffer, int count ) {
		int total = 0, read;
		while( total < count && ( read = input.Read( buffer, total, count - total ) ) > 0 )
			total += read;
		return total;
	}
}
