/*
 * Links a STEP entity to another entity named by number. The constructor's first ResolveValue pass
 * parses the id from the text after two GetPar calls, less its first character. Later passes retry
 * the table lookup until a StepLinkedEntity is found and stored in curve.
 */
using System.Collections;
using devDept.Velsadex.Translators;

sealed class ResolvedStepEntity : StepTranslator.StepEntity {
	int _name;
	internal StepLinkedEntity curve=null;

	internal ResolvedStepEntity(int index_,string instance_name_,string data_body_,Hashtable hT_) : base(index_, instance_name_, data_body_, hT_) {
		_name=-1;
		curve=null;

		ResolveValue();
	}

	internal override void ResolveValue() {
		solved=false;

		switch(State) {
			case ParseState.None:
				string s=valueStr;
				string s1=string.Empty;

				StepTextParser.GetPar(ref s,ref s1);

				s1=s1.Trim();
				s1=s1.Remove(0,1);

				StepTextParser.GetPar(ref s,ref s1);

				s1=s1.Trim();
				s1=s1.Remove(0,1);

				int n;

				int.TryParse(s1,out n);

				_name=n;

				solved=false;
				State=ParseState.Solving;
				break;

			case ParseState.Solving:
				// Stays Solving until the lookup returns a StepLinkedEntity.
				curve=FindEntity(_name,stepListHTable) as StepLinkedEntity;

				if(curve!=null) {
					solved=true;
					State=ParseState.Solved;
				}

				break;

			case ParseState.Solved:
				solved=true;
				break;
		}
	}
}
