/*
 * Holds one video format's width, height, aspect ratio, frame rate, interlace mode and display
 * name in public fields that the constructor fills.
 */
namespace CGDemo
{
    class CResInfo
    {
        public int m_nWidth;
        public int m_nHeight;
        public short m_nAspectX;
        public short m_nAspectY;
        public MLSTILLSOURCELib.eMGInterlace m_eInterlace;
        public double m_dblFrameRate;
        public string m_strName;

        public CResInfo(int _nWidth, int _nHeight, short _nAspectX, short _nAspectY, double _dblFrameRate, MLSTILLSOURCELib.eMGInterlace _eInterlace, string _strName)
        {
            m_nWidth = _nWidth;
            m_nHeight = _nHeight;
            m_nAspectX = _nAspectX;
            m_nAspectY = _nAspectY;
            m_dblFrameRate = _dblFrameRate;
            m_eInterlace = _eInterlace;
            m_strName = _strName;
        }

        /// <summary>
        /// Returns just the name, so anything that turns this object into text shows that name.
        /// </summary>
        public override string ToString()
        {
            return m_strName;
        }
    }
}
