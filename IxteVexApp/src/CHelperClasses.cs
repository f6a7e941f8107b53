/*
 * Three plain holders each pair a set of values with a display name, and each ToString override
 * returns only that name, so anything that formats these objects as text shows just the name.
 * Fields are public and set once by the constructor; nothing here checks or changes them.
 */
using VelneLor;

namespace IxteVexApp
{
    class COutputDevInfo
    {
        public int m_nType;
        public string m_sDevice;
        public int m_nOutput;
        public string m_strName;

        public COutputDevInfo(
            int _nType,
            string _sDevice,
            int _nOutput,
            string _strName)
        {
            m_nType = _nType;
            m_sDevice = _sDevice;
            m_nOutput = _nOutput;
            m_strName = _strName;
        }

        /// <summary>
        /// The text carries only the name, so two entries with equal names but different type,
        /// device or output look the same.
        /// </summary>
        public override string ToString()
        {
            return (m_strName);
        }
    }


    class CResInfo
    {
        /// <summary>
        /// Width is unsigned while height is signed, so C# widens width-times-height arithmetic to
        /// long.
        /// </summary>
        public uint m_nWidth;
        public int m_nHeight;
        public short m_nAspectX;
        public short m_nAspectY;
        public double m_dblFps;
        public eVM_Interlace m_eInterlace;
        public string m_strName;

        /// <summary>
        /// Interlace comes before fps here, the reverse of the field order, so positional callers
        /// must follow this parameter order.
        /// </summary>
        public CResInfo(
            uint _nWidth,
            int _nHeight,
            short _nAspectX,
            short _nAspectY,
            eVM_Interlace _eInterlace,
            double _dblFps,
            string _strName)
        {
            m_nWidth = _nWidth;
            m_nHeight = _nHeight;
            m_nAspectX = _nAspectX;
            m_nAspectY = _nAspectY;
            m_eInterlace = _eInterlace;
            m_dblFps = _dblFps;
            m_strName = _strName;
        }

        public override string ToString()
        {
            return (m_strName);
        }
    }

    class CTransInfo
    {
        public string m_sName;
        public string m_sTransString;

        public CTransInfo(string _sName, string _sTransInfo)
        {
            m_sName = _sName;
            m_sTransString = _sTransInfo;
        }

        public override string ToString()
        {
            return (m_sName);
        }
    }
}
