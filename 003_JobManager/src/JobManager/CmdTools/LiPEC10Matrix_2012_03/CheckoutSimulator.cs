/*
 * Keeps the CLAs_cls object passed to its constructor in a private field.
 */
namespace JobManager.CmdTools.LiPEC10Matrix_2012_03
{
    class CheckoutSimulator
    {
        private CLAs_cls CLAs_Obj;
        public CheckoutSimulator(CLAs_cls CLAs)
        {
            this.CLAs_Obj = CLAs;
        }
    }
}
