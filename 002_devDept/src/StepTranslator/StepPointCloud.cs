/*
 * Collects point clouds from the parsed entity table and writes each cloud out as one record that
 * lists its points. BuildClouds makes one cloud for each EntityReference that has at least one
 * referenced entity, and keeps only the CartesianPoint members. WriteSummary later writes each
 * point as its own coordinate record, then writes a record that references all of them.
 */
using System;
using System.Collections;
using System.Collections.Generic;

namespace StepTranslator
{
    public class StepPointCloud
    {
        /// <summary>
        /// Label copied from the source EntityReference.
        /// </summary>
        private string preCmd;
        private List<StepPoint> pointList;

        //  Construct
        internal StepPointCloud()
        {
            pointList = new List<StepPoint>();
        }

        private string getPreCmd()
        {
            return preCmd;
        }

        private void setPreCommand(string idStr)
        {
            preCmd = idStr;
        }

        public void GetPoints(ref List<StepPoint> pointList)
        {
            // Hands back the internal list itself, replacing the caller's reference; the points
            // are not copied.
            pointList = this.pointList;
        }

        internal static void BuildClouds(Hashtable activeStpList, ref List<StepPointCloud> pointCloudList)
        {
            // Hashtable enumeration order is not defined, so clouds are appended in no particular
            // id order; keys are cast to int, matching the ids under which entities register.
            foreach (int Id in activeStpList.Keys)
            {
                EntityReference triangFace;
                StepPointCloud pntCloud2X3;

                StepEntity StpEntity = activeStpList[Id] as StepEntity;

                if (StpEntity is EntityReference)
                {
                    triangFace = StpEntity as EntityReference;

                    if (triangFace != null)
                    {
                        List<StepEntity> PntlList = triangFace.Entities;

                        if (PntlList.Count > 0)
                        {
                            // A cloud is added even if none of the referenced entities is a
                            // CartesianPoint; it then stays empty, and WriteSummary returns 0 for
                            // it.
                            pntCloud2X3 = new StepPointCloud();

                            // Set point cloud values
                            foreach (StepEntity stpEntity in PntlList)
                            {
                                if (stpEntity is CartesianPoint)
                                {
                                    StepPoint Pnt = new StepPoint((CartesianPoint)stpEntity);
                                    pntCloud2X3.AddPoint(Pnt);
                                }
                            }

                            // Store the label
                            pntCloud2X3.setPreCommand(triangFace.Label);
                            pointCloudList.Add(pntCloud2X3);
                        }
                    }
                }
            }
        }

        private void AddPoint(StepPoint newPnt)
        {
            pointList.Add(newPnt);
        }

        internal int WriteSummary()
        {
            // Returns 0, and writes nothing, when the cloud has no points.
            int geomReprId = 0;

            if (pointList != null && pointList.Count > 0)
            {
                string msg;

                List<int> cartesPointList = new List<int>();
                foreach (StepPoint pnt in pointList)
                {
                    int Id = CartesianPoint.WriteCoordinates3D(pnt.Coordinates);
                    cartesPointList.Add(Id);
                }

                string ifcCartPnts = string.Empty;

                // The collected coordinate ids are formatted into one list string for the record.
                StepTextParser.FormatIdList(cartesPointList, ref ifcCartPnts);

                msg = string.Empty;
                geomReprId = ReportWriter.bsh(StringLookup.fiz(1484115182), ref msg);

                // The record's own id is also embedded as text, joined to a looked-up prefix.
                string tmpStr = StringLookup.fiz(1484115075) + Convert.ToString(geomReprId);

                msg += string.Format(StringLookup.fiz(1484115132), tmpStr, ifcCartPnts);

                ReportWriter.bsm().WriteLine(msg);
            }

            return geomReprId;
        }
    }
}
