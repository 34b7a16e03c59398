/*
 * Collects product metadata from a list of key/value items into named string properties. The
 * constructor compares each item's Key with seven looked-up key strings and copies the Value into
 * the matching property. PartName is not among them and is set only through its own setter. Keys
 * that match none of the seven are ignored.
 */
using System.Collections.Generic;
using devDept.Geometry;
using devDept.Velsadex.Entities;
namespace StepTranslator
{
    public class ProductInfo
    {
        /// <summary>
        /// Backing fields for the public properties. None is initialised, so each reads as null
        /// until it is assigned.
        /// </summary>
        string person;
        string organization;
        string approvalStatus;
        string localTime;
        string calenderDate;
        string personorganizationrole;
        string classificationlevel;
        string partname;

        /// <summary>
        /// Items are checked in list order and the tests are independent, so when two items share a
        /// key the later value wins; an empty list leaves every property null.
        /// </summary>
        internal ProductInfo(List<ProductInfoItem> attrList)
        {
            foreach (ProductInfoItem attr in attrList)
            {
                // String == compares contents, so a key must match exactly, including case.
                if (attr.Key == StringLookup.fiz(1484110508))
                {
                    this.Person = attr.Value;
                }
                if (attr.Key == StringLookup.fiz(1484105043))
                {
                    this.Organisation = attr.Value;
                }
                if (attr.Key == StringLookup.fiz(1484105080))
                {
                    this.ApprovalStatus = attr.Value;
                }
                if (attr.Key == StringLookup.fiz(1484105107))
                {
                    this.LocalTime = attr.Value;
                }
                if (attr.Key == StringLookup.fiz(1484105183))
                {
                    this.CalenderDate = attr.Value;
                }
                if (attr.Key == StringLookup.fiz(1484104982))
                {
                    this.PersonAndOrganizationRole = attr.Value;
                }
                if (attr.Key == StringLookup.fiz(1484105011))
                {
                    this.SecurityClassificationLevel = attr.Value;
                }
            }

        }

        public string Person
        {
            get
            {
                return person;
            }
            set
            {
                person = value;
            }

        }

        public string Organisation
        {
            get
            {
                return organization;
            }
            set
            {
                organization = value;
            }

        }

        public string ApprovalStatus
        {
            get
            {
                return approvalStatus;
            }
            set
            {
                approvalStatus = value;
            }

        }

        public string LocalTime
        {
            get
            {
                return localTime;
            }
            set
            {
                localTime = value;
            }

        }

        public string CalenderDate
        {
            get
            {
                return calenderDate;
            }
            set
            {
                calenderDate = value;
            }

        }
        public string PersonAndOrganizationRole
        {
            get
            {
                return personorganizationrole;
            }
            set
            {
                personorganizationrole = value;
            }

        }

        public string SecurityClassificationLevel
        {
            get
            {
                return classificationlevel;
            }
            set
            {
                classificationlevel = value;
            }

        }
        /// <summary>
        /// The constructor never sets this, so it stays null unless the caller assigns it.
        /// </summary>
        public string PartName
        {
            get
            {
                return partname;
            }
            set
            {
                partname = value;
            }

        }
    }
}
