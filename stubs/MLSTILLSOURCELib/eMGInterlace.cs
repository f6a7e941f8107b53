// Stand-in for the still-source library's interlace enum, which My/src/CGDemo/CResInfo.cs names.
namespace MLSTILLSOURCELib
{
    public enum eMGInterlace
    {
        eMGI_PROGRESSIVE = 0,
        eMGI_TOP_FIRST = 1,
        eMGI_BOTTOM_FIRST = 2,
    }
}
