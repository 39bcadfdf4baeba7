using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;  //导入接口支持模块 


namespace ZendaDor
{
    /// <summary>
    /// 操作匈牙利MIF-1 COM组件 CLASS 类
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None), ProgId("ZendaDor.ZendaDor"), Guid("87D3DDA0-D8E4-4eff-80B3-895B2DA4C8B7"), ComDefaultInterface(typeof(iZendaDor))]
    public class ZendaDor : UserControl, iZendaDor, IObjectSafety
    {

        /// <summary> 
        /// 必需的设计器变量。
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// 清理所有正在使用的资源。
        /// </summary>
        /// <param name="disposing">如果应释放托管资源，为 true；否则为 false。</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region 组件设计器生成的代码

        /// <summary> 
        /// 设计器支持所需的方法 - 不要使用代码编辑器 
        /// 修改此方法的内容。
        /// </summary>
        private void InitializeComponent()
        {
            this.SuspendLayout();
            // 
            // ZendaDor
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Name = "ZendaDor";
            this.Size = new System.Drawing.Size(1, 1);
            this.ResumeLayout(false);

        }

        #endregion

        public ValriTec.ManageCard MyClass = new ValriTec.ManageCard();

        #region 安全注册控件函数
        /// <summary>
        /// 注册控件函数需要用到标识符数据：控件只声明初始化安全；能读写门卡，不声明脚本安全，
        /// 由浏览器的安全区域决定页面能否调用
        /// </summary>
        private ObjectSafetyOptions m_options = ObjectSafetyOptions.INTERFACESAFE_FOR_UNTRUSTED_DATA;
        #endregion


        /// <summary>
        /// 构造函数
        /// </summary>
        public ZendaDor()
        {
            InitializeComponent();
        }

        /// <summary>
        /// 测试是否通讯正常
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <returns>1=正常 0=异常</returns>
        public int iT5557_TestComm(int PortID)
        {
            return MyClass.iT5557_TestComm(PortID);
        }

        /// <summary>
        /// 写入卡数据
        /// </summary>
        /// <param name="PortID">端口号1--256,'USB=1000</param>
        /// <param name="KeyData">写入密钥数据16字节</param>
        /// <returns>1=正常 0=异常</returns>
        public int iT5557_WriteCard(int PortID, string KeyData)
        {
            return MyClass.iT5557_WriteCard(PortID, KeyData);
        }

        /// <summary>
        /// 读取卡的数据
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <returns>返回16字节数据，如果卡片没数据，返回空</returns>
        public string iT5557_ReadCard(int PortID)
        {
            return MyClass.iT5557_ReadCard(PortID);
        }

        /// <summary>
        /// 测试是否通讯正常
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <returns>1=正常 0=异常</returns>
        public int iMIF1_TestComm(int PortID)
        {
            return MyClass.iMIF1_TestComm(PortID);
        }

        /// <summary>
        /// 写入卡数据，只能写一次，也只能写数字
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <param name="KeyData">写入密钥数据48字节</param>
        /// <returns>1=正常 0=异常</returns>
        public int iMIF1_WriteCard(int PortID, string KeyData)
        {
            return MyClass.iMIF1_WriteCard(PortID, KeyData);
        }

        /// <summary>
        /// 读取卡的数据
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <returns>返回48字节数据，如果卡片没数据，返回空</returns>
        public string iMIF1_ReadCard(int PortID)
        {
            return MyClass.iMIF1_ReadCard(PortID);
        }


        /// <summary>
        /// 测试是否通讯正常
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <returns>1=正常 0=异常</returns>
        public int iMeiGao_TestComm(int PortID)
        {
            return MyClass.iMeiGao_TestComm(PortID);
        }

        /// <summary>
        /// 写入卡数据
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <param name="PWD">密码（只能写数字）</param>
        /// <param name="KeyData">写入密钥数据48字节</param>
        /// <returns>1=正常 0=异常</returns>
        public int iMeiGao_WriteCard(int PortID, string PWD, string KeyData)
        {
            return MyClass.iMeiGao_WriteCard(PortID, PWD, KeyData);
        }

        /// <summary>
        /// 读取卡的数据
        /// </summary>
        /// <param name="PortID">端口号1--256,USB=1000</param>
        /// <returns>返回48字节数据，如果卡片没数据，返回空</returns>
        public string iMeiGao_ReadCard(int PortID)
        {
            return MyClass.iMeiGao_ReadCard(PortID);
        }

        /// <summary>
        /// 测试是否通讯正常
        /// </summary>
        /// <returns>1=正常 0=异常</returns>
        public int iMIF103_TestComm()
        {
            return MyClass.iMIF103_TestComm();
        }

        /// <summary>
        /// 设置卡数据,从第4块开始写卡，每块16字节（送单字节卡时，需先调用加密接口函数，将单字节加密成3字节加密数据
        /// </summary>
        /// <param name="sector">块区域1、0、2、3--64</param>
        /// <param name="PWD">密码</param>
        /// <param name="KeyData">写入数据 16字节</param>
        /// <returns>1=正常 0=异常</returns>
        public int iMIF103_WriteCard(int sector, string PWD, string KeyData)
        {
            return MyClass.iMIF103_WriteCard(sector, PWD, KeyData);
        }

        /// <summary>
        /// 读取卡的数据
        /// </summary>
        /// <param name="sector">块区域1、0、2、3--64</param>
        /// <param name="PWD">密码</param>
        /// <returns>返回16字节数据，如果卡片没数据，返回空</returns>
        public string iMIF103_ReadCard(int sector, string PWD)
        {
            return MyClass.iMIF103_ReadCard(sector, PWD);
        }

        /// <summary>
        /// 读取块3的S70数据,(无须调用加密接口函数，可直接读取单字节加密数据)
        /// </summary>
        /// <param name="PWD">密码</param>
        /// <returns>返回S70串：将16个块区的串连成一串加密数据，一般用来读取0块的大卡号</returns>
        public string iMIF103_ReadS70(string PWD)
        {
            return MyClass.iMIF103_ReadS70(PWD);
        }

        /// <summary>
        /// 初始化块3区的S70数据,
        /// </summary>
        /// <param name="PWD">密码</param>
        /// <returns>1=正常 0=异常</returns>
        public int iMIF103_InitS70(string PWD)
        {
            return MyClass.iMIF103_InitS70(PWD);
        }

        /// <summary>
        /// 读取S70卡的大卡号，该函数无须送块号，写卡时加密写入0块的后6字节
        /// </summary>
        /// <param name="PWD">密码</param>
        /// <returns>返回大卡号</returns>
        public string iMIF103_GetCardNo(string PWD)
        {
            return MyClass.iMIF103_GetCardNo(PWD);
        }


        #region IObjectSafety 成员
        public long GetInterfaceSafetyOptions(ref Guid iid, out int pdwSupportedOptions, out int pdwEnabledOptions)
        {
            pdwSupportedOptions = (int)m_options;
            pdwEnabledOptions = (int)m_options;
            return 0;
        }

        public long SetInterfaceSafetyOptions(ref Guid iid, int dwOptionSetMask, int dwEnabledOptions)
        {//设置控件的安全选项：m_options 之外的选项不能打开（E_FAIL）
            return (dwOptionSetMask & dwEnabledOptions & ~(int)m_options) == 0 ? 0 : unchecked((int)0x80004005);
        }
        #endregion
    }

}
