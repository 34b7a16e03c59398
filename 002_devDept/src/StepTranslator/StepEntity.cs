using System;
using System.Collections;
using devDept.Geometry;

namespace StepTranslator
{
    /// <summary>
    /// Base of every parsed record. Registers itself in the shared id table and tracks a staged
    /// State, moving from parse to lookup to solved.
    /// </summary>
    public class StepEntity
    {
        internal int SortKey;

        /**
        * @var ParseState
        * Describes the current entity state
        **/
        internal ParseState State;

        /**
        * @var int
        * Entity index identifier
        **/
        internal int Id;

        /**
        * @var string
        * Specify the Part21 command
        **/
        protected string command;

        /**
        * @var string
        * Leading label split off the entity value
        **/
        internal string Label;

        /**
        * @var string
        * Specify the entity value in Part21
        **/
        protected string valueStr;

        /**
        * @var bool
        * Specify if this entity has been completed
        **/
        protected bool solved;

        /**
        * @var Hashtable
        * Hashtable that store every object in Part21
        **/
        protected Hashtable stepListHTable;

        private OwnerRecord ownerBox;

        internal EntityGroup contextRef;
       
         //  Class Members  
        static internal int nextTempId = 0; 
        internal double[] ColorValues;
        internal bool HasColor;
        internal string ColorName = string.Empty;



        internal StepEntity()
        { }

        // Construct 
        internal StepEntity(int ID, string command, string value, Hashtable activeStpList)
        {
            //  Initialize members
            State = ParseState.hug;
            this.Id = ID;
            this.command = command;

            // When the value starts with either label marker, the label is split off and the
            // remainder becomes valueStr; otherwise the untrimmed value is kept and Label is
            // empty.
            string tempStr = value.Trim();

            try
            {
                if (tempStr.IndexOf(StringLookup.fiz(1484116814)) == 0 || tempStr.IndexOf(StringLookup.fiz(1484112803)) == 0)
                {
                    string TempStr02 = string.Empty;

                    StepTextParser.ReadStringArgument(ref tempStr, ref TempStr02);
                    Label = TempStr02;
                    valueStr = tempStr;
                }
                else
                {
                    valueStr = value;
                    Label = string.Empty;
                }
            }
            catch (Exception er)
            {
                // Rethrows as a plain Exception carrying only the message text plus a suffix; the
                // original exception type and stack trace are lost.
                throw new Exception(er.Message + StringLookup.fiz(1484112811));

            }


            solved = false;
            stepListHTable = null;


            // Add in Hash table for quick search
            if (this.Id == -1)
                this.Id = --nextTempId; 


            // On a duplicate id the first registered entity stays in the table and this one is not
            // added.
            if (activeStpList.Contains(this.Id) == false)
            {
                activeStpList.Add(this.Id, this);
            }

            stepListHTable = activeStpList;
        }

        public bool GetID(ref int ID)
        {
            if (Id != -1)
            {
                ID = Id;
                return true;
            }
            else
            {
                return false;
            }
        }


        /**
        * @brief
        * Re-evaluate entity state if needed
        *
        * @description
        * In StepTranslator entities refer to other entities solving internal InterDependency between classes,
        * that is class States should be re-evaluated. This function provide a way to
        * update entity states using set of enStates.
        *
        * @return void
        **/
        internal virtual void ResolveValue()
        {
            solved = false;
        }

        /**
         * @brief
         * Retrieved an entity from its int Id key
         *
         * @param int     entity id
         * @param hashlist   Active Hash list
         * @return StepEntity
         **/
        protected StepEntity FindEntity(int ID, Hashtable stepListHTable)
        {
            StepEntity stpEntity = null;

            // Negative ids mean "unset" or temporary, so they never resolve, even when a temporary
            // entity is in the table.
            if (ID < 0)
                return stpEntity;

            stpEntity = stepListHTable[ID] as StepEntity;

            return stpEntity;
        }

        internal void ApplyStyle(StepRecord record)
        {
        }


        internal virtual void LinkReference(StepEntity entity)
        {

            
        }

        //  Set BasedBox Owner 
        internal virtual void SetOwnerRecord(OwnerRecord owner)
        {
            this.ownerBox = owner;
        }

        internal virtual void SetContextRecord(EntityGroup group)
        {
            this.contextRef = group;
        }

        // Set ColorFormat Attributes
        internal virtual void SetColor(double[] rgb, string clrName)
        {
            // Copies only the first three values; rgb must hold at least three.
            HasColor = true;
            ColorValues = new double[3];

            ColorValues[0] = rgb[0];
            ColorValues[1] = rgb[1];
            ColorValues[2] = rgb[2];

            ColorName = clrName;
        }

        public void GetColorFromFace(ref double[] rgb, ref string colorName)
        {
            // Throws if SetColor was never called, since ColorValues is only allocated there; rgb
            // must already hold at least three slots.
            rgb[0] = ColorValues[0];
            rgb[1] = ColorValues[1];
            rgb[2] = ColorValues[2];

            colorName = ColorName;
        }
    }
}
