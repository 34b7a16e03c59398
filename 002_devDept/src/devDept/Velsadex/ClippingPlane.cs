using devDept.Velsadex.Entities;
using devDept.Graphics;
using devDept.Geometry;
using System;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;
using System.Drawing;

namespace devDept.Velsadex
{
    /// <summary>
    /// Support class for clipping. Takes either a plane or a normal and distance point for creation.
    /// </summary>
    [Serializable]
    
    [TypeConverter(typeof(devDept.Velsadex.Converters.ClippingPlaneConverter))]
    public class ClippingPlane : ClippingPlaneBase
    {
        /// <summary>
        /// Holds the owning viewport; Edit, Apply and Cancel throw while this is null.
        /// </summary>
        internal ViewportLayout viewportLayout;

        /// <summary>
        /// Creates clipping plane. 
        /// </summary>
        public ClippingPlane()
        {
        }

        /// <summary>
        /// Creates clipping plane. 
        /// </summary>
        /// <param name="normal">Clipping plane normal</param>
        /// <param name="distance">Point distance from world origin on normal</param>
        /// <param name="active">Determines if the plane is active</param>
        public ClippingPlane(Vector3D normal, double distance, bool active) : base(normal, distance, active)
        {
        }

        /// <summary>
        /// Creates clipping plane. 
        /// </summary>
        /// <param name="plane">Plane</param>
        /// <param name="active">Determines if the plane is active</param>
        public ClippingPlane(Plane plane, bool active):base(plane, active)
        {
        }

        /// <summary>
        /// Edits the clipping plane with the object manipulator. 
        /// </summary>
        /// <param name="size">Size of the plane</param>
        /// <param name="color">Color of the plane</param>
        /// <exception cref="VelsadexException">Clipping Plane not initialized.</exception>
        public void Edit(double size, Color color)
        {
            if (viewportLayout == null)
            {
                throw new VelsadexException(ResourceStrings.GetString(1484122542));
            }

            // Hands this plane to the viewport's object manipulator, which draws a plane of the
            // given size and color for interactive editing.
            viewportLayout.ObjectManipulator.EditClippingPlane(this, size, color);
        }

        /// <summary>
        /// Applies the transformation (if any) to the plane.
        /// </summary>
        /// <exception cref="VelsadexException">Clipping Plane not initialized.</exception>
        public void Apply()
        {
            if (viewportLayout == null)
            {
                throw new VelsadexException(ResourceStrings.GetString(1484122542));
            }

            // Applies only when the manipulator is active and is editing this same plane;
            // otherwise the call does nothing.
            if (viewportLayout.ObjectManipulator.IsActive && viewportLayout.ObjectManipulator.ObjectBeingManipulated == this)
            {
                viewportLayout.ObjectManipulator.Apply();
            }

        }

        /// <summary>
        /// Cancels the transformation applied to the plane.
        /// </summary>
        /// <exception cref="VelsadexException">Clipping Plane not initialized.</exception>
        public void Cancel()
        {
            if (viewportLayout == null)
            {
                throw new VelsadexException(ResourceStrings.GetString(1484122542));
            }

            // Cancels only when the manipulator is active and is editing this same plane;
            // otherwise the call does nothing.
            if (viewportLayout.ObjectManipulator.IsActive && viewportLayout.ObjectManipulator.ObjectBeingManipulated == this)
            {
                viewportLayout.ObjectManipulator.Cancel();
            }

        }
    }
}
