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
}
