/*
 * A license limit that decides from an included and an excluded record collection whether the
 * current host passes. The constructor hands each collection a handler that forwards every change
 * to gxs with its own key. Validation and the show-state check both go through IsAllowed: an
 * excluded match refuses, an empty included list allows everything else, and otherwise one
 * included match is required. Reading XML clears both lists and refills them from child elements,
 * while writing emits a list's element only when it holds records, so empty lists come back empty.
 */
using System;
using System.CodeDom;
using System.CodeDom.Compiler;
using System.Linq;

using DeployLX.Licensing.v5;
using System.Security.Cryptography;
using System.Xml;

[Serializable]
internal sealed class OsLicenseLimit : Limit {
	private OSRecordCollection includedRecords;
	private OSRecordCollection excludedRecords;
	
	public OsLicenseLimit() {
		this.includedRecords = new OSRecordCollection();
		this.includedRecords.hki( this.OnIncludedChanged );
		this.excludedRecords = new OSRecordCollection();
		this.excludedRecords.hki( this.OnExcludedChanged );
	}
	void OnExcludedChanged( object sender, ChangeEventArgs e ) {
		this.gxs( sender, StringLookup.fiz( 1484082829 ), e );
	}
	void OnIncludedChanged( object sender, ChangeEventArgs e ) {
		this.gxs( sender, StringLookup.fiz( 1484082874 ), e );
	}
	#region __n03ca541c33c884c78cd99a73
		[global::System.Runtime.CompilerServices.SpecialName]
		public override string __n03ca541c33c884c78cd99a73()
		{
			return
				
				ResourceHelper.gdk( StringLookup.fiz( 1484081494 ) );
		}
	#endregion
	#region __n086c8e7b542d5fe7057e0f3c
		[global::System.Runtime.CompilerServices.SpecialName]
		public override string __n086c8e7b542d5fe7057e0f3c()
		{
			return
			StringLookup.fiz( 1484086022 );
		}
	#endregion
	public OSRecordCollection GetIncludedRecords() {
		return this.includedRecords;
	}
	
	public OSRecordCollection GetExcludedRecords() {
		return this.excludedRecords;
	}
	
	#region __n3d2ed6116096ee9fb013045b
		public override ValidationResult __n3d2ed6116096ee9fb013045b( HostInfo host )
		{
			// A passing host gets the base result; a refused host gets the result host.byk builds
			// for this limit, and the base is not consulted.
			if( IsAllowed( host ) )
				return base.__n3d2ed6116096ee9fb013045b( host );
			return host.byk( StringLookup.fiz( 1484081483 ), this );
		}
	#endregion
	/// <summary>
	/// Exclusion wins over inclusion, so a host matching both lists is refused. With both lists
	/// empty the result is true; with an empty excluded list and an included list where fct never
	/// reports true, the result is false.
	/// </summary>
	protected bool IsAllowed( HostInfo host ) {
		yy current = yy.fcz();
		foreach( yy excluded in this.excludedRecords ) {
			if( current.fct( excluded ) )
				return false;
		}
		if( this.includedRecords.Count == 0 )
			return true;
		foreach( yy included in this.includedRecords ) {
			if( current.fct( included ) )
				return true;
		}
		return false;
	}
	#region __ne906bc1e43db79c4370ed509
		public override ShowState __ne906bc1e43db79c4370ed509( HostInfo host )
		{
			// A refused host short-circuits to HardFail before the base show state is asked.
			if( !IsAllowed( host ) )
				return ShowState.HardFail;
			return base.__ne906bc1e43db79c4370ed509( host );
		}
	#endregion
	#region __n77da7c99c8db842997cd7a43
		protected override bool __n77da7c99c8db842997cd7a43( XmlReader reader )
		{
			// Clearing first makes a read replace, rather than append to, any records already
			// held.
			this.excludedRecords.Clear();
			this.includedRecords.Clear();

			// An empty element has no children, so reading past it is all that is needed.
			if( reader.IsEmptyElement )
			{
				reader.Read();
				return true;
			}
			reader.Read();
			// The loop ends at the first node that is not a start element, normally this element's
			// end tag, which is consumed before breaking.
			while( !reader.EOF )
			{
				if( reader.IsStartElement() )
				{
					string name = reader.Name;
					if( name == StringLookup.fiz( 1484081510 ) )
					{
						if( !ReadRecords( includedRecords, reader ) )
							return false;
					}
					else if( name == StringLookup.fiz( 1484081428 ) )
					{
						if( !ReadRecords( excludedRecords, reader ) )
							return false;
					}
					else if( name == StringLookup.fiz( 1484066684 ) )
					{
						// The third known element name is handed to gxu, and a false result aborts
						// the whole read.
						if( !gxu( reader ) )
							return false;
					}
					else
					{
						// Skip consumes an unknown child with its whole subtree, so unexpected
						// elements do not stop the read.
						reader.Skip();
					}

				}
				else
				{
					reader.Read();
					break;
				}
			}

			return true;
		}
	#endregion
	#region ReadRecords
		/// <summary>
		/// Only children with the expected name become records and the rest are skipped. When one
		/// record fails to read, false is returned and any records read before it stay in the
		/// collection.
		/// </summary>
		private static bool ReadRecords( OSRecordCollection records, XmlReader reader ) {
			if( reader.IsEmptyElement )
			{
				reader.Read();
				return true;
			}
			reader.Read();
			while( !reader.EOF )
			{
				if( reader.IsStartElement() )
				{
					if( reader.Name == StringLookup.fiz( 1484081415 ) )
					{
						yy record = new yy();
						if( !record.fct( reader ) )
							return false;
						records.gzm(record);
					}
					else
						reader.Skip();
				}
				else
				{
					reader.Read();
					break;
				}
			}
			return true;
		}
	#endregion
	#region __n77da7c99c8db842997cd7a43
		protected override bool __n77da7c99c8db842997cd7a43( XmlWriter writer, XmlSerializationContext context )
		{
			// Neither list is written when empty; on reading, a missing element leaves that list
			// empty because both were cleared first.
			if( this.includedRecords.Count > 0)
			{
				writer.WriteStartElement( StringLookup.fiz( 1484081510 ) );
				foreach( yy record in this.includedRecords )
				{
					if( !record.fct( writer ) )
						return false;
				}
				writer.WriteEndElement();
			}

			if( this.excludedRecords.Count > 0)
			{
				writer.WriteStartElement( StringLookup.fiz( 1484081428 ) );
				foreach( yy record in this.excludedRecords )
				{
					if( !record.fct( writer ) )
						return false;
				}
				writer.WriteEndElement();
			}

			return true;
		}
	#endregion
	#region __n0555d0e3bd43dc230e82b47f
		internal protected override void __n0555d0e3bd43dc230e82b47f()
		{
			// The base runs first, then the included and excluded collections, in that order.
			base.__n0555d0e3bd43dc230e82b47f();
			this.includedRecords.__n0555d0e3bd43dc230e82b47f();
			this.excludedRecords.__n0555d0e3bd43dc230e82b47f();
		}
	#endregion
}
