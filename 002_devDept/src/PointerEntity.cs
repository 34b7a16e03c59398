/*
 * Links a STEP entity to another entity named by number. The constructor runs the first
 * ResolveValue pass, which takes the text after two StepTextParser.GetPar calls, drops its first
 * character and parses the rest as the id. Each later pass looks that id up in the shared table.
 * Once it finds a StepEntity2 it stores the result in target and stays Solved.
 */
using System.Collections;

sealed class PointerEntity: StepTranslator.StepEntity {
	int _name;
	internal StepEntity2 target=null;

	internal PointerEntity(int index_,string instance_name_,string data_body_,Hashtable hT_) : base(index_, instance_name_, data_body_, hT_) {
		_name=-1;
		target=null;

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

				// Text that does not parse leaves the id at 0.
				int.TryParse(s1,out n);

				_name=n;

				solved=false;
				State=ParseState.Solving;
				break;

			case ParseState.Solving:
				// A failed lookup, or an entity of another type, leaves State at Solving so a
				// later call retries.
				target=FindEntity(_name,stepListHTable) as StepEntity2;

				if(target!=null) {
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
