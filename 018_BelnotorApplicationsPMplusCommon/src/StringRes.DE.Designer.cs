namespace Belnotor.Applications.PMplus.Common {
    internal partial class StringResDE {
        
        internal static string str4117 {
            get {
                return ResourceManager.GetString("str4117", resourceCulture);
            }
        }
        
        internal static string str4118 {
            get {
                return ResourceManager.GetString("str4118", resourceCulture);
            }
        }
        
        internal static string str4119 {
            get {
                return ResourceManager.GetString("str4119", resourceCulture);
            }
        }
        
        internal static string str4120 {
            get {
                return ResourceManager.GetString("str4120", resourceCulture);
            }
        }
        
        internal static string str4121 {
            get {
                return ResourceManager.GetString("str4121", resourceCulture);
            }
        }
        
        internal static string str4122 {
            get {
                return ResourceManager.GetString("str4122", resourceCulture);
            }
        }
        
        internal static string str4123 {
            get {
                return ResourceManager.GetString("str4123", resourceCulture);
            }
        }
        
        internal static string str4124 {
            get {
                return ResourceManager.GetString("str4124", resourceCulture);
            }
        }
        
        internal static string str4125 {
            get {
                return ResourceManager.GetString("str4125", resourceCulture);
            }
        }
        
        internal static string str4126 {
            get {
                return ResourceManager.GetString("str4126", resourceCulture);
            }
        }
        
        internal static string str4127 {
            get {
                return ResourceManager.GetString("str4127", resourceCulture);
            }
        }
        
        internal static string str4128 {
            get {
                return ResourceManager.GetString("str4128", resourceCulture);
            }
        }
        
        internal static string str4129 {
            get {
                return ResourceManager.GetString("str4129", resourceCulture);
            }
        }
        
        internal static string str4130 {
            get {
                return ResourceManager.GetString("str4130", resourceCulture);
            }
        }
        
        internal static string str4131 {
            get {
                return ResourceManager.GetString("str4131", resourceCulture);
            }
        }
        
        internal static string str4135 {
            get {
                return ResourceManager.GetString("str4135", resourceCulture);
            }
        }
        
        internal static string str4136 {
            get {
                return ResourceManager.GetString("str4136", resourceCulture);
            }
        }
        
        internal static string str4137 {
            get {
                return ResourceManager.GetString("str4137", resourceCulture);
            }
        }
        
        internal static string str4138 {
            get {
                return ResourceManager.GetString("str4138", resourceCulture);
            }
        }
        
        internal static string str4139 {
            get {
                return ResourceManager.GetString("str4139", resourceCulture);
            }
        }
        
        internal static string str4140 {
            get {
                return ResourceManager.GetString("str4140", resourceCulture);
            }
        }
        
        internal static string str4141 {
            get {
                return ResourceManager.GetString("str4141", resourceCulture);
            }
        }
        
        internal static string str4142 {
            get {
                return ResourceManager.GetString("str4142", resourceCulture);
            }
        }
        
        internal static string str4143 {
            get {
                return ResourceManager.GetString("str4143", resourceCulture);
            }
        }
        
        internal static string str4144 {
            get {
                return ResourceManager.GetString("str4144", resourceCulture);
            }
        }
        
        internal static string str4150 {
            get {
                return ResourceManager.GetString("str4150", resourceCulture);
            }
        }
        
        internal static string str4151 {
            get {
                return ResourceManager.GetString("str4151", resourceCulture);
            }
        }
        
        internal static string str4152 {
            get {
                return ResourceManager.GetString("str4152", resourceCulture);
            }
        }
        
        internal static string str4155 {
            get {
                return ResourceManager.GetString("str4155", resourceCulture);
            }
        }
        
        internal static string str4156 {
            get {
                return ResourceManager.GetString("str4156", resourceCulture);
            }
        }
        
        internal static string str4157 {
            get {
                return ResourceManager.GetString("str4157", resourceCulture);
            }
        }
        
        internal static string str4160 {
            get {
                return ResourceManager.GetString("str4160", resourceCulture);
            }
        }
        
        internal static string str4161 {
            get {
                return ResourceManager.GetString("str4161", resourceCulture);
            }
        }
        
        internal static string str4162 {
            get {
                return ResourceManager.GetString("str4162", resourceCulture);
            }
        }
        
        internal static string str4165 {
            get {
                return ResourceManager.GetString("str4165", resourceCulture);
            }
        }
        
        internal static string str4166 {
            get {
                return ResourceManager.GetString("str4166", resourceCulture);
            }
        }
        
        internal static string str4167 {
            get {
                return ResourceManager.GetString("str4167", resourceCulture);
            }
        }
        
        internal static string str4180 {
            get {
                return ResourceManager.GetString("str4180", resourceCulture);
            }
        }
        
        internal static string str4181 {
            get {
                return ResourceManager.GetString("str4181", resourceCulture);
            }
        }
        
        internal static string str4182 {
            get {
                return ResourceManager.GetString("str4182", resourceCulture);
            }
        }
        
        internal static string str4190 {
            get {
                return ResourceManager.GetString("str4190", resourceCulture);
            }
        }
        
        internal static string str4191 {
            get {
                return ResourceManager.GetString("str4191", resourceCulture);
            }
        }
        
        internal static string str4192 {
            get {
                return ResourceManager.GetString("str4192", resourceCulture);
            }
        }
        
        internal static string str4193 {
            get {
                return ResourceManager.GetString("str4193", resourceCulture);
            }
        }
        
        internal static string str4194 {
            get {
                return ResourceManager.GetString("str4194", resourceCulture);
            }
        }
        
        internal static string str4195 {
            get {
                return ResourceManager.GetString("str4195", resourceCulture);
            }
        }
        
        internal static string str4210 {
            get {
                return ResourceManager.GetString("str4210", resourceCulture);
            }
        }
        
        internal static string str4211 {
            get {
                return ResourceManager.GetString("str4211", resourceCulture);
            }
        }
        
        internal static string str4250 {
            get {
                return ResourceManager.GetString("str4250", resourceCulture);
            }
        }
        
        internal static string str4255 {
            get {
                return ResourceManager.GetString("str4255", resourceCulture);
            }
        }
        
        internal static string str4256 {
            get {
                return ResourceManager.GetString("str4256", resourceCulture);
            }
        }
        
        internal static string str4257 {
            get {
                return ResourceManager.GetString("str4257", resourceCulture);
            }
        }
        
        internal static string str4258 {
            get {
                return ResourceManager.GetString("str4258", resourceCulture);
            }
        }
        
        internal static string str4280 {
            get {
                return ResourceManager.GetString("str4280", resourceCulture);
            }
        }
        
        internal static string str4281 {
            get {
                return ResourceManager.GetString("str4281", resourceCulture);
            }
        }
        
        internal static string str4282 {
            get {
                return ResourceManager.GetString("str4282", resourceCulture);
            }
        }
        
        internal static string str4283 {
            get {
                return ResourceManager.GetString("str4283", resourceCulture);
            }
        }
        
        internal static string str4284 {
            get {
                return ResourceManager.GetString("str4284", resourceCulture);
            }
        }
        
        internal static string str4285 {
            get {
                return ResourceManager.GetString("str4285", resourceCulture);
            }
        }
        
        internal static string str4300 {
            get {
                return ResourceManager.GetString("str4300", resourceCulture);
            }
        }
        
        internal static string str4301 {
            get {
                return ResourceManager.GetString("str4301", resourceCulture);
            }
        }
        
        internal static string str4302 {
            get {
                return ResourceManager.GetString("str4302", resourceCulture);
            }
        }
        
        internal static string str4303 {
            get {
                return ResourceManager.GetString("str4303", resourceCulture);
            }
        }
        
        internal static string str4381 {
            get {
                return ResourceManager.GetString("str4381", resourceCulture);
            }
        }
        
        internal static string str4382 {
            get {
                return ResourceManager.GetString("str4382", resourceCulture);
            }
        }
        
        internal static string str4400 {
            get {
                return ResourceManager.GetString("str4400", resourceCulture);
            }
        }
        
        internal static string str4401 {
            get {
                return ResourceManager.GetString("str4401", resourceCulture);
            }
        }
        
        internal static string str4500 {
            get {
                return ResourceManager.GetString("str4500", resourceCulture);
            }
        }
        
        internal static string str4501 {
            get {
                return ResourceManager.GetString("str4501", resourceCulture);
            }
        }
        
        internal static string str4502 {
            get {
                return ResourceManager.GetString("str4502", resourceCulture);
            }
        }
        
        internal static string str4503 {
            get {
                return ResourceManager.GetString("str4503", resourceCulture);
            }
        }
        
        internal static string str4504 {
            get {
                return ResourceManager.GetString("str4504", resourceCulture);
            }
        }
        
        internal static string str4505 {
            get {
                return ResourceManager.GetString("str4505", resourceCulture);
            }
        }
        
        internal static string str4506 {
            get {
                return ResourceManager.GetString("str4506", resourceCulture);
            }
        }
        
        internal static string str4507 {
            get {
                return ResourceManager.GetString("str4507", resourceCulture);
            }
        }
        
        internal static string str4510 {
            get {
                return ResourceManager.GetString("str4510", resourceCulture);
            }
        }
        
        internal static string str4511 {
            get {
                return ResourceManager.GetString("str4511", resourceCulture);
            }
        }
        
        internal static string str4512 {
            get {
                return ResourceManager.GetString("str4512", resourceCulture);
            }
        }
        
        internal static string str4513 {
            get {
                return ResourceManager.GetString("str4513", resourceCulture);
            }
        }
        
        internal static string str4514 {
            get {
                return ResourceManager.GetString("str4514", resourceCulture);
            }
        }
        
        internal static string str4515 {
            get {
                return ResourceManager.GetString("str4515", resourceCulture);
            }
        }
        
        internal static string str4516 {
            get {
                return ResourceManager.GetString("str4516", resourceCulture);
            }
        }
        
        internal static string str4517 {
            get {
                return ResourceManager.GetString("str4517", resourceCulture);
            }
        }
        
        internal static string str4518 {
            get {
                return ResourceManager.GetString("str4518", resourceCulture);
            }
        }
        
        internal static string str4519 {
            get {
                return ResourceManager.GetString("str4519", resourceCulture);
            }
        }
        
        internal static string str4520 {
            get {
                return ResourceManager.GetString("str4520", resourceCulture);
            }
        }
        
        internal static string str4521 {
            get {
                return ResourceManager.GetString("str4521", resourceCulture);
            }
        }
        
        internal static string str4522 {
            get {
                return ResourceManager.GetString("str4522", resourceCulture);
            }
        }
        
        internal static string str4540 {
            get {
                return ResourceManager.GetString("str4540", resourceCulture);
            }
        }
        
        internal static string str4541 {
            get {
                return ResourceManager.GetString("str4541", resourceCulture);
            }
        }
        
        internal static string str4542 {
            get {
                return ResourceManager.GetString("str4542", resourceCulture);
            }
        }
        
        internal static string str4543 {
            get {
                return ResourceManager.GetString("str4543", resourceCulture);
            }
        }
        
        internal static string str4544 {
            get {
                return ResourceManager.GetString("str4544", resourceCulture);
            }
        }
        
        internal static string str4545 {
            get {
                return ResourceManager.GetString("str4545", resourceCulture);
            }
        }
        
        internal static string str4546 {
            get {
                return ResourceManager.GetString("str4546", resourceCulture);
            }
        }
        
        internal static string str4547 {
            get {
                return ResourceManager.GetString("str4547", resourceCulture);
            }
        }
        
        internal static string str4548 {
            get {
                return ResourceManager.GetString("str4548", resourceCulture);
            }
        }
        
        internal static string str4549 {
            get {
                return ResourceManager.GetString("str4549", resourceCulture);
            }
        }
        
        internal static string str4560 {
            get {
                return ResourceManager.GetString("str4560", resourceCulture);
            }
        }
        
        internal static string str4561 {
            get {
                return ResourceManager.GetString("str4561", resourceCulture);
            }
        }
        
        internal static string str4562 {
            get {
                return ResourceManager.GetString("str4562", resourceCulture);
            }
        }
        
        internal static string str4563 {
            get {
                return ResourceManager.GetString("str4563", resourceCulture);
            }
        }
        
        internal static string str4564 {
            get {
                return ResourceManager.GetString("str4564", resourceCulture);
            }
        }
        
        internal static string str4565 {
            get {
                return ResourceManager.GetString("str4565", resourceCulture);
            }
        }
        
        internal static string str4566 {
            get {
                return ResourceManager.GetString("str4566", resourceCulture);
            }
        }
        
        internal static string str4567 {
            get {
                return ResourceManager.GetString("str4567", resourceCulture);
            }
        }
        
        internal static string str4568 {
            get {
                return ResourceManager.GetString("str4568", resourceCulture);
            }
        }
        
        internal static string str4569 {
            get {
                return ResourceManager.GetString("str4569", resourceCulture);
            }
        }
        
        internal static string str4570 {
            get {
                return ResourceManager.GetString("str4570", resourceCulture);
            }
        }
        
        internal static string str4571 {
            get {
                return ResourceManager.GetString("str4571", resourceCulture);
            }
        }
        
        internal static string str4572 {
            get {
                return ResourceManager.GetString("str4572", resourceCulture);
            }
        }
        
        internal static string str4573 {
            get {
                return ResourceManager.GetString("str4573", resourceCulture);
            }
        }
        
        internal static string str4574 {
            get {
                return ResourceManager.GetString("str4574", resourceCulture);
            }
        }
        
        internal static string str4575 {
            get {
                return ResourceManager.GetString("str4575", resourceCulture);
            }
        }
        
        internal static string str4576 {
            get {
                return ResourceManager.GetString("str4576", resourceCulture);
            }
        }
        
        internal static string str4577 {
            get {
                return ResourceManager.GetString("str4577", resourceCulture);
            }
        }
        
        internal static string str4578 {
            get {
                return ResourceManager.GetString("str4578", resourceCulture);
            }
        }
        
        internal static string str4580 {
            get {
                return ResourceManager.GetString("str4580", resourceCulture);
            }
        }
        
        internal static string str4581 {
            get {
                return ResourceManager.GetString("str4581", resourceCulture);
            }
        }
        
        internal static string str4582 {
            get {
                return ResourceManager.GetString("str4582", resourceCulture);
            }
        }
        
        internal static string str4583 {
            get {
                return ResourceManager.GetString("str4583", resourceCulture);
            }
        }
        
        internal static string str4584 {
            get {
                return ResourceManager.GetString("str4584", resourceCulture);
            }
        }
        
        internal static string str4585 {
            get {
                return ResourceManager.GetString("str4585", resourceCulture);
            }
        }
        
        internal static string str4586 {
            get {
                return ResourceManager.GetString("str4586", resourceCulture);
            }
        }
        
        internal static string str4587 {
            get {
                return ResourceManager.GetString("str4587", resourceCulture);
            }
        }
        
        internal static string str4588 {
            get {
                return ResourceManager.GetString("str4588", resourceCulture);
            }
        }
        
        internal static string str4589 {
            get {
                return ResourceManager.GetString("str4589", resourceCulture);
            }
        }
        
        internal static string str4590 {
            get {
                return ResourceManager.GetString("str4590", resourceCulture);
            }
        }
        
        internal static string str4591 {
            get {
                return ResourceManager.GetString("str4591", resourceCulture);
            }
        }
        
        internal static string str4592 {
            get {
                return ResourceManager.GetString("str4592", resourceCulture);
            }
        }
        
        internal static string str4593 {
            get {
                return ResourceManager.GetString("str4593", resourceCulture);
            }
        }
        
        internal static string str4594 {
            get {
                return ResourceManager.GetString("str4594", resourceCulture);
            }
        }
        
        internal static string str4595 {
            get {
                return ResourceManager.GetString("str4595", resourceCulture);
            }
        }
        
        internal static string str4596 {
            get {
                return ResourceManager.GetString("str4596", resourceCulture);
            }
        }
        
        internal static string str4597 {
            get {
                return ResourceManager.GetString("str4597", resourceCulture);
            }
        }
        
        internal static string str4598 {
            get {
                return ResourceManager.GetString("str4598", resourceCulture);
            }
        }
        
        internal static string str4599 {
            get {
                return ResourceManager.GetString("str4599", resourceCulture);
            }
        }
        
        internal static string str4600 {
            get {
                return ResourceManager.GetString("str4600", resourceCulture);
            }
        }
        
        internal static string str4601 {
            get {
                return ResourceManager.GetString("str4601", resourceCulture);
            }
        }
        
        internal static string str4605 {
            get {
                return ResourceManager.GetString("str4605", resourceCulture);
            }
        }
        
        internal static string str4610 {
            get {
                return ResourceManager.GetString("str4610", resourceCulture);
            }
        }
        
        internal static string str4611 {
            get {
                return ResourceManager.GetString("str4611", resourceCulture);
            }
        }
        
        internal static string str4612 {
            get {
                return ResourceManager.GetString("str4612", resourceCulture);
            }
        }
        
        internal static string str4700 {
            get {
                return ResourceManager.GetString("str4700", resourceCulture);
            }
        }
        
        internal static string str4701 {
            get {
                return ResourceManager.GetString("str4701", resourceCulture);
            }
        }
        
        internal static string str4702 {
            get {
                return ResourceManager.GetString("str4702", resourceCulture);
            }
        }
        
        internal static string str4703 {
            get {
                return ResourceManager.GetString("str4703", resourceCulture);
            }
        }
        
        internal static string str4704 {
            get {
                return ResourceManager.GetString("str4704", resourceCulture);
            }
        }
        
        internal static string str4705 {
            get {
                return ResourceManager.GetString("str4705", resourceCulture);
            }
        }
        
        internal static string str4706 {
            get {
                return ResourceManager.GetString("str4706", resourceCulture);
            }
        }
        
        internal static string str4707 {
            get {
                return ResourceManager.GetString("str4707", resourceCulture);
            }
        }
        
        internal static string str4708 {
            get {
                return ResourceManager.GetString("str4708", resourceCulture);
            }
        }
        
        internal static string str4709 {
            get {
                return ResourceManager.GetString("str4709", resourceCulture);
            }
        }
        
        internal static string str4710 {
            get {
                return ResourceManager.GetString("str4710", resourceCulture);
            }
        }
        
        internal static string str4711 {
            get {
                return ResourceManager.GetString("str4711", resourceCulture);
            }
        }
        
        internal static string str4712 {
            get {
                return ResourceManager.GetString("str4712", resourceCulture);
            }
        }
        
        internal static string str4713 {
            get {
                return ResourceManager.GetString("str4713", resourceCulture);
            }
        }
        
        internal static string str4714 {
            get {
                return ResourceManager.GetString("str4714", resourceCulture);
            }
        }
        
        internal static string str4715 {
            get {
                return ResourceManager.GetString("str4715", resourceCulture);
            }
        }
        
        internal static string str4716 {
            get {
                return ResourceManager.GetString("str4716", resourceCulture);
            }
        }
        
        internal static string str4720 {
            get {
                return ResourceManager.GetString("str4720", resourceCulture);
            }
        }
        
        internal static string str4721 {
            get {
                return ResourceManager.GetString("str4721", resourceCulture);
            }
        }
        
        internal static string str4722 {
            get {
                return ResourceManager.GetString("str4722", resourceCulture);
            }
        }
        
        internal static string str4723 {
            get {
                return ResourceManager.GetString("str4723", resourceCulture);
            }
        }
        
        internal static string str4800 {
            get {
                return ResourceManager.GetString("str4800", resourceCulture);
            }
        }
        
        internal static string str4801 {
            get {
                return ResourceManager.GetString("str4801", resourceCulture);
            }
        }
        
        internal static string str4802 {
            get {
                return ResourceManager.GetString("str4802", resourceCulture);
            }
        }
        
        internal static string str4803 {
            get {
                return ResourceManager.GetString("str4803", resourceCulture);
            }
        }
        
        internal static string str4804 {
            get {
                return ResourceManager.GetString("str4804", resourceCulture);
            }
        }
        
        internal static string str4805 {
            get {
                return ResourceManager.GetString("str4805", resourceCulture);
            }
        }
        
        internal static string str4806 {
            get {
                return ResourceManager.GetString("str4806", resourceCulture);
            }
        }
        
        internal static string str4807 {
            get {
                return ResourceManager.GetString("str4807", resourceCulture);
            }
        }
        
        internal static string str4808 {
            get {
                return ResourceManager.GetString("str4808", resourceCulture);
            }
        }
        
        internal static string str4809 {
            get {
                return ResourceManager.GetString("str4809", resourceCulture);
            }
        }
        
        internal static string str4810 {
            get {
                return ResourceManager.GetString("str4810", resourceCulture);
            }
        }
        
        internal static string str4811 {
            get {
                return ResourceManager.GetString("str4811", resourceCulture);
            }
        }
        
        internal static string str4812 {
            get {
                return ResourceManager.GetString("str4812", resourceCulture);
            }
        }
        
        internal static string str4813 {
            get {
                return ResourceManager.GetString("str4813", resourceCulture);
            }
        }
        
        internal static string str4814 {
            get {
                return ResourceManager.GetString("str4814", resourceCulture);
            }
        }
        
        internal static string str4815 {
            get {
                return ResourceManager.GetString("str4815", resourceCulture);
            }
        }
        
        internal static string str4816 {
            get {
                return ResourceManager.GetString("str4816", resourceCulture);
            }
        }
        
        internal static string str4900 {
            get {
                return ResourceManager.GetString("str4900", resourceCulture);
            }
        }
        
        internal static string str4901 {
            get {
                return ResourceManager.GetString("str4901", resourceCulture);
            }
        }
        
        internal static string str4902 {
            get {
                return ResourceManager.GetString("str4902", resourceCulture);
            }
        }
        
        internal static string str500 {
            get {
                return ResourceManager.GetString("str500", resourceCulture);
            }
        }
        
        internal static string str501 {
            get {
                return ResourceManager.GetString("str501", resourceCulture);
            }
        }
        
        internal static string str5100 {
            get {
                return ResourceManager.GetString("str5100", resourceCulture);
            }
        }
        
        internal static string str5105 {
            get {
                return ResourceManager.GetString("str5105", resourceCulture);
            }
        }
        
        internal static string str5106 {
            get {
                return ResourceManager.GetString("str5106", resourceCulture);
            }
        }
        
        internal static string str5107 {
            get {
                return ResourceManager.GetString("str5107", resourceCulture);
            }
        }
        
        internal static string str5108 {
            get {
                return ResourceManager.GetString("str5108", resourceCulture);
            }
        }
        
        internal static string str5109 {
            get {
                return ResourceManager.GetString("str5109", resourceCulture);
            }
        }
        
        internal static string str5110 {
            get {
                return ResourceManager.GetString("str5110", resourceCulture);
            }
        }
        
        internal static string str5111 {
            get {
                return ResourceManager.GetString("str5111", resourceCulture);
            }
        }
        
        internal static string str5112 {
            get {
                return ResourceManager.GetString("str5112", resourceCulture);
            }
        }
        
        internal static string str5113 {
            get {
                return ResourceManager.GetString("str5113", resourceCulture);
            }
        }
        
        internal static string str5114 {
            get {
                return ResourceManager.GetString("str5114", resourceCulture);
            }
        }
        
        internal static string str5117 {
            get {
                return ResourceManager.GetString("str5117", resourceCulture);
            }
        }
        
        internal static string str5118 {
            get {
                return ResourceManager.GetString("str5118", resourceCulture);
            }
        }
        
        internal static string str5119 {
            get {
                return ResourceManager.GetString("str5119", resourceCulture);
            }
        }
        
        internal static string str5120 {
            get {
                return ResourceManager.GetString("str5120", resourceCulture);
            }
        }
        
        internal static string str5130 {
            get {
                return ResourceManager.GetString("str5130", resourceCulture);
            }
        }
        
        internal static string str5131 {
            get {
                return ResourceManager.GetString("str5131", resourceCulture);
            }
        }
        
        internal static string str5132 {
            get {
                return ResourceManager.GetString("str5132", resourceCulture);
            }
        }
        
        internal static string str5150 {
            get {
                return ResourceManager.GetString("str5150", resourceCulture);
            }
        }
        
        internal static string str5151 {
            get {
                return ResourceManager.GetString("str5151", resourceCulture);
            }
        }
        
        internal static string str5152 {
            get {
                return ResourceManager.GetString("str5152", resourceCulture);
            }
        }
        
        internal static string str5153 {
            get {
                return ResourceManager.GetString("str5153", resourceCulture);
            }
        }
        
        internal static string str5154 {
            get {
                return ResourceManager.GetString("str5154", resourceCulture);
            }
        }
        
        internal static string str5160 {
            get {
                return ResourceManager.GetString("str5160", resourceCulture);
            }
        }
        
        internal static string str5161 {
            get {
                return ResourceManager.GetString("str5161", resourceCulture);
            }
        }
        
        internal static string str5162 {
            get {
                return ResourceManager.GetString("str5162", resourceCulture);
            }
        }
        
        internal static string str5163 {
            get {
                return ResourceManager.GetString("str5163", resourceCulture);
            }
        }
        
        internal static string str5164 {
            get {
                return ResourceManager.GetString("str5164", resourceCulture);
            }
        }
        
        internal static string str5165 {
            get {
                return ResourceManager.GetString("str5165", resourceCulture);
            }
        }
        
        internal static string str5166 {
            get {
                return ResourceManager.GetString("str5166", resourceCulture);
            }
        }
        
        internal static string str5170 {
            get {
                return ResourceManager.GetString("str5170", resourceCulture);
            }
        }
        
        internal static string str5171 {
            get {
                return ResourceManager.GetString("str5171", resourceCulture);
            }
        }
        
        internal static string str5180 {
            get {
                return ResourceManager.GetString("str5180", resourceCulture);
            }
        }
        
        internal static string str5181 {
            get {
                return ResourceManager.GetString("str5181", resourceCulture);
            }
        }
        
        internal static string str5182 {
            get {
                return ResourceManager.GetString("str5182", resourceCulture);
            }
        }
        
        internal static string str5183 {
            get {
                return ResourceManager.GetString("str5183", resourceCulture);
            }
        }
        
        internal static string str5184 {
            get {
                return ResourceManager.GetString("str5184", resourceCulture);
            }
        }
        
        internal static string str5185 {
            get {
                return ResourceManager.GetString("str5185", resourceCulture);
            }
        }
        
        internal static string str5186 {
            get {
                return ResourceManager.GetString("str5186", resourceCulture);
            }
        }
        
        internal static string str5187 {
            get {
                return ResourceManager.GetString("str5187", resourceCulture);
            }
        }
        
        internal static string str5190 {
            get {
                return ResourceManager.GetString("str5190", resourceCulture);
            }
        }
        
        internal static string str5191 {
            get {
                return ResourceManager.GetString("str5191", resourceCulture);
            }
        }
        
        internal static string str5192 {
            get {
                return ResourceManager.GetString("str5192", resourceCulture);
            }
        }
        
        internal static string str5195 {
            get {
                return ResourceManager.GetString("str5195", resourceCulture);
            }
        }
        
        internal static string str5196 {
            get {
                return ResourceManager.GetString("str5196", resourceCulture);
            }
        }
        
        internal static string str5197 {
            get {
                return ResourceManager.GetString("str5197", resourceCulture);
            }
        }
        
        internal static string str5198 {
            get {
                return ResourceManager.GetString("str5198", resourceCulture);
            }
        }
        
        internal static string str5200 {
            get {
                return ResourceManager.GetString("str5200", resourceCulture);
            }
        }
        
        internal static string str5201 {
            get {
                return ResourceManager.GetString("str5201", resourceCulture);
            }
        }
        
        internal static string str5202 {
            get {
                return ResourceManager.GetString("str5202", resourceCulture);
            }
        }
        
        internal static string str5203 {
            get {
                return ResourceManager.GetString("str5203", resourceCulture);
            }
        }
        
        internal static string str5204 {
            get {
                return ResourceManager.GetString("str5204", resourceCulture);
            }
        }
        
        internal static string str5205 {
            get {
                return ResourceManager.GetString("str5205", resourceCulture);
            }
        }
        
        internal static string str5206 {
            get {
                return ResourceManager.GetString("str5206", resourceCulture);
            }
        }
        
        internal static string str5207 {
            get {
                return ResourceManager.GetString("str5207", resourceCulture);
            }
        }
        
        internal static string str5208 {
            get {
                return ResourceManager.GetString("str5208", resourceCulture);
            }
        }
        
        internal static string str5210 {
            get {
                return ResourceManager.GetString("str5210", resourceCulture);
            }
        }
        
        internal static string str5211 {
            get {
                return ResourceManager.GetString("str5211", resourceCulture);
            }
        }
        
        internal static string str5212 {
            get {
                return ResourceManager.GetString("str5212", resourceCulture);
            }
        }
        
        internal static string str5213 {
            get {
                return ResourceManager.GetString("str5213", resourceCulture);
            }
        }
        
        internal static string str5214 {
            get {
                return ResourceManager.GetString("str5214", resourceCulture);
            }
        }
        
        internal static string str5215 {
            get {
                return ResourceManager.GetString("str5215", resourceCulture);
            }
        }
        
        internal static string str5216 {
            get {
                return ResourceManager.GetString("str5216", resourceCulture);
            }
        }
        
        internal static string str5217 {
            get {
                return ResourceManager.GetString("str5217", resourceCulture);
            }
        }
        
        internal static string str5218 {
            get {
                return ResourceManager.GetString("str5218", resourceCulture);
            }
        }
        
        internal static string str5219 {
            get {
                return ResourceManager.GetString("str5219", resourceCulture);
            }
        }
        
        internal static string str5220 {
            get {
                return ResourceManager.GetString("str5220", resourceCulture);
            }
        }
        
        internal static string str5221 {
            get {
                return ResourceManager.GetString("str5221", resourceCulture);
            }
        }
        
        internal static string str5250 {
            get {
                return ResourceManager.GetString("str5250", resourceCulture);
            }
        }
        
        internal static string str5251 {
            get {
                return ResourceManager.GetString("str5251", resourceCulture);
            }
        }
        
        internal static string str5290 {
            get {
                return ResourceManager.GetString("str5290", resourceCulture);
            }
        }
        
        internal static string str5291 {
            get {
                return ResourceManager.GetString("str5291", resourceCulture);
            }
        }
        
        internal static string str5292 {
            get {
                return ResourceManager.GetString("str5292", resourceCulture);
            }
        }
        
        internal static string str5293 {
            get {
                return ResourceManager.GetString("str5293", resourceCulture);
            }
        }
        
        internal static string str5294 {
            get {
                return ResourceManager.GetString("str5294", resourceCulture);
            }
        }
        
        internal static string str5300 {
            get {
                return ResourceManager.GetString("str5300", resourceCulture);
            }
        }
        
        internal static string str5305 {
            get {
                return ResourceManager.GetString("str5305", resourceCulture);
            }
        }
        
        internal static string str5306 {
            get {
                return ResourceManager.GetString("str5306", resourceCulture);
            }
        }
        
        internal static string str5307 {
            get {
                return ResourceManager.GetString("str5307", resourceCulture);
            }
        }
        
        internal static string str550 {
            get {
                return ResourceManager.GetString("str550", resourceCulture);
            }
        }
        
        internal static string str5563 {
            get {
                return ResourceManager.GetString("str5563", resourceCulture);
            }
        }
        
        internal static string str5564 {
            get {
                return ResourceManager.GetString("str5564", resourceCulture);
            }
        }
        
        internal static string str5565 {
            get {
                return ResourceManager.GetString("str5565", resourceCulture);
            }
        }
        
        internal static string str5602 {
            get {
                return ResourceManager.GetString("str5602", resourceCulture);
            }
        }
        
        internal static string str5710 {
            get {
                return ResourceManager.GetString("str5710", resourceCulture);
            }
        }
        
        internal static string str5711 {
            get {
                return ResourceManager.GetString("str5711", resourceCulture);
            }
        }
        
        internal static string str6000 {
            get {
                return ResourceManager.GetString("str6000", resourceCulture);
            }
        }
        
        internal static string str6001 {
            get {
                return ResourceManager.GetString("str6001", resourceCulture);
            }
        }
        
        internal static string str6010 {
            get {
                return ResourceManager.GetString("str6010", resourceCulture);
            }
        }
        
        internal static string str6011 {
            get {
                return ResourceManager.GetString("str6011", resourceCulture);
            }
        }
        
        internal static string str6012 {
            get {
                return ResourceManager.GetString("str6012", resourceCulture);
            }
        }
        
        internal static string str6013 {
            get {
                return ResourceManager.GetString("str6013", resourceCulture);
            }
        }
        
        internal static string str6014 {
            get {
                return ResourceManager.GetString("str6014", resourceCulture);
            }
        }
        
        internal static string str6020 {
            get {
                return ResourceManager.GetString("str6020", resourceCulture);
            }
        }
        
        internal static string str6021 {
            get {
                return ResourceManager.GetString("str6021", resourceCulture);
            }
        }
        
        internal static string str6031 {
            get {
                return ResourceManager.GetString("str6031", resourceCulture);
            }
        }
        
        internal static string str6032 {
            get {
                return ResourceManager.GetString("str6032", resourceCulture);
            }
        }
        
        internal static string str6033 {
            get {
                return ResourceManager.GetString("str6033", resourceCulture);
            }
        }
        
        internal static string str6034 {
            get {
                return ResourceManager.GetString("str6034", resourceCulture);
            }
        }
        
        internal static string str6035 {
            get {
                return ResourceManager.GetString("str6035", resourceCulture);
            }
        }
    }
}
