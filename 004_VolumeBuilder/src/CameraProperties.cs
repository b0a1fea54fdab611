/*
 * Presents one camera of the native library, addressed by Index, as editable properties whose
 * values are read from and written to CortexDLL on every access; no camera state is kept here.
 * Getters round to one decimal place. Position and rotation are passed as "(x, y, z)" strings in
 * the invariant culture. Their setters read the full six-value pose first, so changing one half
 * keeps the other.
 */
using System;
using System.Globalization;

namespace VolumeBuilder
{
    class CameraProperties
    {
        /// <summary>
        /// The values are the library's numeric type codes, so they are not contiguous; Type casts
        /// whatever code the library returns, whether or not it is named here.
        /// </summary>
        public enum CameraType
        {
            EAGLE = 0,
            HAWK = 4,
            OWL = 5,
            EAGLE_I = 8,
            HAWK_I = 12,
            EAGLE_4 = 16,
            EAGLE_2 = 17,
            RAPTOR_4 = 20,
            RAPTOR_1 = 24,
            RAPTOR_V  = 28,
            HAWK_M = 32,
            OSPREY = 33,
            CAR_4 = 41, 
            CAR_12 = 42,
            KESTREL_300 = 61,
            KESTREL_1300 = 63,
            KESTREL_2200 = 51,
            KESTREL_4200 = 52
        }

        public int Index
        {
            get;
            private set;
        }

        /// <summary>
        /// Index plus one; for example, camera 0 gives 1.
        /// </summary>
        public int OneBasedIndex
        {
            get { return Index + 1; }
        }

        public CameraProperties(int _Index)
        {
            Index = _Index;
        }
        
        /// <summary>
        /// Enum.Parse accepts a member name, compared case-sensitively, or a numeric string; an
        /// unknown name throws.
        /// </summary>
        public void SetType(string TypeString)
        {
            Type = (CameraType)Enum.Parse(typeof(CameraType), TypeString);
        }

        public CameraType Type
        {
            get
            {
                return (CameraType)CortexDLL.Camera_GetType(Index);
            }
            set
            {
                CortexDLL.Camera_SetType(Index, (int)value);
            }
        }

        public void SetFocalLength(string FocalString)
        {
            // Parses with the current culture, unlike Position and Rotation, which use the
            // invariant culture.
            FocalLength = float.Parse(FocalString);
        }

        public float FocalLength
        {
            get
            {
                return Program.RoundToDecimalPlaces(CortexDLL.Camera_GetFocalLength(Index), 1);
            }
            // Each write marks the main form dirty; the Type setter does not.
            set
            {
                CortexDLL.Camera_SetFocalLength(Index, value);
                Program.g_Main.m_bIsDirty = true;
            }
        }

        public string Position
        {
            get
            {
                double[] six = new double[6];

                CortexDLL.Camera_GetPosition(Index, six);

                return "(" + Program.RoundToDecimalPlaces(six[0], 1).ToString(CultureInfo.InvariantCulture) + ", " + Program.RoundToDecimalPlaces(six[1], 1).ToString(CultureInfo.InvariantCulture) + ", " + Program.RoundToDecimalPlaces(six[2], 1).ToString(CultureInfo.InvariantCulture) + ")";
            }
            set
            {
                // Elements 0 to 2 hold the position and 3 to 5 the rotation; reading them first
                // keeps the rotation when only the position is written.
                double[] six = new double[6];

                CortexDLL.Camera_GetPosition(Index, six);

                // "(1.5, 2, 3)" splits into "(1.5", " 2" and " 3)"; trimming and stripping the
                // parentheses gives 1.5, 2 and 3 for x, y and z. Any count of parts other than
                // three leaves the camera unchanged.
                string[] parts = value.Split(',');
                if (parts.Length != 3) return;

                for (int i = 0; i < 3; ++i)
                {
                    string p = parts[i].Trim();

                    if (p[0] == '(') p = p.Substring(1).Trim();
                    if (p.Length > 0 && p[p.Length - 1] == ')') p = p.Substring(0, p.Length - 1).Trim();

                    six[i] = double.Parse(p, CultureInfo.InvariantCulture);
                }

                CortexDLL.Camera_SetPosition(Index, six);
                // Marked here, as the property grid reports no edit that it shows rounded.
                Program.g_Main.m_bIsDirty = true;
            }

        }

        public string Rotation
        {
            get
            {
                double[] six = new double[6];

                CortexDLL.Camera_GetPosition(Index, six);

                return "(" + Program.RoundToDecimalPlaces(six[3], 1).ToString(CultureInfo.InvariantCulture) + ", " + Program.RoundToDecimalPlaces(six[4], 1).ToString(CultureInfo.InvariantCulture) + ", " + Program.RoundToDecimalPlaces(six[5], 1).ToString(CultureInfo.InvariantCulture) + ")";
            }
            set
            {
                double[] six = new double[6];

                CortexDLL.Camera_GetPosition(Index, six);

                string[] parts = value.Split(',');
                if (parts.Length != 3) return;

                for (int i = 0; i < 3; ++i)
                {
                    string p = parts[i].Trim();

                    if (p[0] == '(') p = p.Substring(1).Trim();
                    if (p.Length > 0 && p[p.Length - 1] == ')') p = p.Substring(0, p.Length - 1).Trim();

                    // Same parsing as Position, but the values go into elements 3 to 5, leaving
                    // the position as it was read.
                    six[i + 3] = double.Parse(p, CultureInfo.InvariantCulture);
                }

                CortexDLL.Camera_SetPosition(Index, six);
                Program.g_Main.m_bIsDirty = true;
            }

        }

        /// <summary>
        /// Writes one of the six pose values, with iComp from 0 to 5, and keeps the rest; unlike
        /// the property setters, it does not mark the form dirty.
        /// </summary>
        void SetCameraSixDofComponent(int iComp, double value)
        {
            double[] six = new double[6];
            CortexDLL.Camera_GetPosition(Index, six);
            six[iComp] = value;
            CortexDLL.Camera_SetPosition(Index, six);
        }

    }

}
