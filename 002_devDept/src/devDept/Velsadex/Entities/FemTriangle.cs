using System.Linq;

namespace devDept.Velsadex.Entities
{
    /// <summary>
    /// Contains the integer indexes that index the 3 vertices of the triangle, plus the index of the element that triangle belongs to.
    /// </summary>
    public class FemTriangle : Geometry.IndexTriangle
    {
        /// <summary>
        /// Readonly and set once in either constructor. The copy constructor carries it over, so a
        /// copied triangle keeps the index of its owning element.
        /// </summary>
        private readonly int elementIndex; // index of the Mesh elements belongs to
        
        /// <summary>
        /// Inheriting from IndexTriangle we create a new triangle equipped with the index of the element it belongs to.
        /// </summary>
        /// <param name="elementIndex"></param>
        /// <param name="v1"></param>
        /// <param name="v2"></param>
        /// <param name="v3"></param>
        public FemTriangle(int elementIndex, int v1, int v2, int v3) 
            :base(v1, v2, v3)
        {
            this.elementIndex = elementIndex;
        }

        /// <summary>
        /// Copy-constructor for in-depth copy of protected fields.
        /// </summary>
        /// <param name="another"></param>
        protected FemTriangle(FemTriangle another) : base(another)
        {
            this.elementIndex = another.ElementIndex;
        }


        /// <summary>
        /// Access to the element index variable
        /// </summary>
        public int ElementIndex
        {
            get { return elementIndex; }
        }
    }
}
