/*
 * A three-dimensional point that also carries an integer number, with equality, hashing and
 * cloning that take both the coordinates and the number into account. Equals, EqualsNode and the
 * == and != operators all end in the same check, so two nodes at one position but with different
 * numbers are unequal.
 */
using System;
using devDept.Geometry;

namespace devDept.Velsadex
{
    [Serializable]
    internal sealed class MNODE : Point3D
    {
        public int num;

        public MNODE() {}

        public MNODE(Point3D p, int num)
            : base(p.X, p.Y, p.Z)
        {
            this.num = num;
        }

        public MNODE(double x, double y, double z, int num)
            : base(x, y, z)
        {
            this.num = num;
        }


        protected MNODE(MNODE other)
            : base(other)
        {
            this.num = other.num;
        }

        /// <summary>
        /// Goes through the copy constructor so the clone keeps num as well as the coordinates.
        /// </summary>
        public override object Clone()
        {
            return new MNODE(this);
        }

        public bool EqualsNode(MNODE other)
        {
            if (Object.ReferenceEquals(other, null))
            {
                return false;
            }

            if (Object.ReferenceEquals(this, other))
            {
                return true;
            }
            
            // The Point3D comparison alone would ignore num, so both must match.
            return base.Equals(other) && other.num == num;
        }

        public override bool Equals(Object other)
        {
            if (other == null) return false;

            if (Object.ReferenceEquals(this, other))
            {
                return true;
            }
            
            return EqualsNode(other as MNODE);
        }

        public override int GetHashCode()
        {
            // Multiplying the point hash by 397 before XOR-ing in num spreads the two parts.
            return base.GetHashCode() * 397 ^ (int)num;
        }
        
        /// <summary>
        /// Object.Equals is true when both sides are null, false when only one is, and otherwise
        /// calls the overridden Equals.
        /// </summary>
        public static bool operator ==(MNODE left, MNODE right)
        {
            return Object.Equals(left, right);
        }

        public static bool operator !=(MNODE left, MNODE right)
        {
            return !Object.Equals(left, right);
        }
    }
}
