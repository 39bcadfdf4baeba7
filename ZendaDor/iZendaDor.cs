using System;
using System.Runtime.InteropServices;

namespace ZendaDor
{
    /// <summary>
    /// MIF1控件接口
    /// </summary>
    [ComVisible(true)]
    [Guid("87D3DDA0-D8E4-4eff-80B3-895B2DA4C8B8")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface iZendaDor
    {
        /// <summary>
        /// 测试是否通讯正常
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <returns>1=正常 0=异常</returns>
        int iT5557_TestComm(int PortID);

        /// <summary>
        /// 写入卡数据
        /// </summary>
        /// <param name="PortID">端口号1--256,'USB=1000</param>
        /// <param name="KeyData">写入密钥数据16字节</param>
        /// <returns>1=正常 0=异常</returns>
        int iT5557_WriteCard(int PortID, string KeyData);

        /// <summary>
        /// 读取卡的数据
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <returns>返回16字节数据，如果卡片没数据，返回空</returns>
        string iT5557_ReadCard(int PortID);

        /// <summary>
        /// 测试是否通讯正常
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <returns>1=正常 0=异常</returns>
        int iMIF1_TestComm(int PortID);

        /// <summary>
        /// 写入卡数据，只能写一次，也只能写数字
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <param name="KeyData">写入密钥数据48字节</param>
        /// <returns>1=正常 0=异常</returns>
        int iMIF1_WriteCard(int PortID, string KeyData);

        /// <summary>
        /// 读取卡的数据
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <returns>返回48字节数据，如果卡片没数据，返回空</returns>
        string iMIF1_ReadCard(int PortID);

        /// <summary>
        /// 测试是否通讯正常
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <returns>1=正常 0=异常</returns>
        int iMeiGao_TestComm(int PortID);

        /// <summary>
        /// 写入卡数据
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <param name="PWD">密码（只能写数字）</param>
        /// <param name="KeyData">写入密钥数据48字节</param>
        /// <returns>1=正常 0=异常</returns>
        int iMeiGao_WriteCard(int PortID, string PWD, string KeyData);

        /// <summary>
        /// 读取卡的数据
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <returns>返回48字节数据，如果卡片没数据，返回空</returns>
        string iMeiGao_ReadCard(int PortID);

        /// <summary>
        /// 测试是否通讯正常
        /// </summary>
        /// <returns>1=正常 0=异常</returns>
        int iMIF103_TestComm();

        /// <summary>
        /// 设置卡数据
        /// </summary>
        /// <param name="sector">块区域1、0、2、3--64</param>
        /// <param name="PWD">密码</param>
        /// <param name="KeyData">写入数据 16字节</param>
        /// <returns>1=正常 0=异常</returns>
        int iMIF103_WriteCard(int sector, string PWD, string KeyData);

        /// <summary>
        /// 读取卡的数据
        /// </summary>
        /// <param name="sector">块区域1、0、2、3--64</param>
        /// <param name="PWD">密码</param>
        /// <returns>返回16字节数据，如果卡片没数据，返回空</returns>
        string iMIF103_ReadCard(int sector, string PWD);

        /// <summary>
        /// 读取块3的S70数据,(无须调用加密接口函数，可直接读取单字节加密数据)
        /// </summary>
        /// <param name="PWD">密码</param>
        /// <returns>返回S70串：将16个块区的串连成一串加密数据，一般用来读取0块的大卡号</returns>
        string iMIF103_ReadS70(string PWD);

        /// <summary>
        /// 初始化块3区的S70数据,
        /// </summary>
        /// <param name="PWD">密码</param>
        /// <returns>1=正常 0=异常</returns>
        int iMIF103_InitS70(string PWD);

        /// <summary>
        /// 读取S70卡的大卡号，该函数无须送块号，写卡时加密写入0块的后6字节
        /// </summary>
        /// <param name="PWD">密码</param>
        /// <returns>返回大卡号</returns>
        string iMIF103_GetCardNo(string PWD);
    }

    /// <summary>
    /// 组件安全定义常量
    /// </summary>
    [ComVisible(true), Serializable]
    public enum ObjectSafetyOptions
    {
        INTERFACESAFE_FOR_UNTRUSTED_CALLER = 0x00000001,
        INTERFACESAFE_FOR_UNTRUSTED_DATA = 0x00000002,
        INTERFACE_USES_DISPEX = 0x00000004,
        INTERFACE_USES_SECURITY_MANAGER = 0x00000008
    }

    /// <summary>
    /// 安全注册组件接口
    /// </summary>
    [ComImport, Guid("CB5BDC81-93C1-11CF-8F20-00805F2CD064"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IObjectSafety
    {
        [PreserveSig]
        long GetInterfaceSafetyOptions(ref Guid iid, out int pdwSupportedOptions, out int pdwEnabledOptions);
        [PreserveSig]
        long SetInterfaceSafetyOptions(ref Guid iid, int dwOptionSetMask, int dwEnabledOptions);
    }
}
