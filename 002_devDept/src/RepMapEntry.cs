/*
 * Reads a STEP record that holds two entity references and resolves them against the shared entity
 * table, one stage per ResolveValue call. The constructor runs the first stage, so a new entry is
 * already Parsed with both ids read. The next call looks up both ids and moves to Resolved only
 * for the pairings noted below; once resolved, further calls only set solved.
 */
using System;



using System.Collections.Generic;

/// <summary>
/// Links a curve-side entity to one target, either a representation or a StepShellBasedSurfaceModel. Other
/// target types are looked up but do not resolve it.
/// </summary>
internal sealed class RepMapEntry : StepTranslator.StepEntity {
	private int firstId;
	private int secondId;
	internal StepRepresentation SurfaceRef;
	internal PendingReferenceEntity CurveRef;
	internal StepShellBasedSurfaceModel ShellSurfaceModelRef;
	internal StepShellModel LineRef;
	internal zp PlaneRef;
	internal hz FaceRef;
	
	internal RepMapEntry( int id, string keyword, string valueText, System.Collections.Hashtable entities )
		: base( id, keyword, valueText, entities ) {
		this.firstId = -1;
		this.secondId = -1;
		this.CurveRef = null;
		this.SurfaceRef = null;
		this.ShellSurfaceModelRef = null;
		this.FaceRef = null;
		ResolveValue();
	}
	internal override void ResolveValue() {
		this.solved = false;
		switch( this.State ) {
			case ParseState.Unparsed:
				string text = this.valueStr;
				string token = string.Empty;
				int id = -1;
				// Each cvk call moves the next field from text into token. The first field is read
				// and ignored, and Remove(0,1) strips the leading character of each reference, so
				// a field of #12 gives 12.
				StepTextParser.cvk( ref text, ref token );
				token = token.Trim();
				token = token.Remove( 0, 1 );
				StepTextParser.cvk( ref text, ref token );
				token = token.Trim();
				token = token.Remove( 0, 1 );
				// TryParse writes 0 on failure, so an unreadable reference leaves 0 here, not -1.
				Int32.TryParse( token, out id );
				this.firstId = id;
				StepTextParser.cvk( ref text, ref token );
				token = token.Trim();
				token = token.Remove( 0, 1 );
				Int32.TryParse( token, out id );
				this.secondId = id;
				this.solved = false;
				this.State = ParseState.Parsed;
				break;
			case ParseState.Parsed:
				this.CurveRef = this.FindEntity( this.firstId, this.stepListHTable ) as PendingReferenceEntity;
				// If the first id is not a PendingReferenceEntity the two ids are swapped, so
				// either field order works; CurveRef is looked up again below with the possibly
				// swapped id.
				if( this.CurveRef == null ) {
					int swap = this.secondId;
					this.secondId = this.firstId;
					this.firstId = swap;
				}
				// The second id is looked up once per target type, and each field holds the entity
				// only when it is of that type, otherwise null.
				this.SurfaceRef = this.FindEntity( this.secondId, this.stepListHTable ) as StepRepresentation;
				this.ShellSurfaceModelRef = this.FindEntity( this.secondId, this.stepListHTable ) as StepShellBasedSurfaceModel;
				this.LineRef = this.FindEntity( this.secondId, this.stepListHTable ) as StepShellModel;
				this.PlaneRef = this.FindEntity( this.secondId, this.stepListHTable ) as zp;
				this.FaceRef = this.FindEntity( this.secondId, this.stepListHTable ) as hz;
				this.CurveRef = this.FindEntity( this.firstId, this.stepListHTable ) as PendingReferenceEntity;
				// Resolved only for curve plus representation or curve plus StepShellBasedSurfaceModel. Any
				// other pairing stays Parsed.
				if( this.CurveRef != null && this.SurfaceRef != null ) {
					this.solved = true;
					this.State = ParseState.Resolved;
					break;
				}
				if( this.CurveRef != null && this.ShellSurfaceModelRef != null ) {
					this.solved = true;
					this.State = ParseState.Resolved;
					break;
				}
				break;
			case ParseState.Resolved:
				this.solved = true;
				break;
		}
	}
}
