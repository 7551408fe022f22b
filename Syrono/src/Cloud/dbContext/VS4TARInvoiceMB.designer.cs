#pragma warning disable 1591

namespace Syrono.Cloud.dbContext
{
	using System.Data.Linq;
	using System.Data.Linq.Mapping;
	using System.Data;
	using System.Collections.Generic;
	using System.Linq.Expressions;
	using System.ComponentModel;
	using System;

	[global::System.Data.Linq.Mapping.TableAttribute(Name="dbo.VS4TARInvoiceMB")]
	public class VS4TARInvoiceMB : INotifyPropertyChanging, INotifyPropertyChanged
	{
		
		private static PropertyChangingEventArgs emptyChangingEventArgs = new PropertyChangingEventArgs(String.Empty);
		
		private string _TIoMTIvoNo;
		
		private int _TIoMLn;
		
		private System.Nullable<short> _TIoMType;
		
		private string _TIoMGroupName;
		
		private string _TIoMJobCode;
		
		private string _TIoMTOInCode;
		
		private string _TIoMTPOSCode;
		
		private string _TIoMSerialNo;
		
		private string _TIoMCustom1;
		
		private string _TIoMCustom2;
		
		private string _TIoMCustom3;
		
		private string _TIoMCustom4;
		
		private string _TIoMCustom5;
		
		private string _TIoMShippingMark;
		
		private string _TIoMPOSCode;
		
		private string _TIoMFactoryCode;
		
		private string _TIoMPOSName;
		
		private System.Nullable<decimal> _TIoMCost;
		
		private System.Nullable<decimal> _TIoMPrice;
		
		private System.Nullable<double> _TIoMPerQuantity;
		
		private System.Nullable<double> _TIoMUnitFactor;
		
		private string _TIoMAcceptError;
		
		private System.Nullable<short> _TIoMUnitCalc;
		
		private System.Nullable<double> _TIoMQuantityCalc;
		
		private string _TIoMQuantityText;
		
		private System.Nullable<double> _TIoMQuantity;
		
		private string _TIoMTUntCode;
		
		private System.Nullable<double> _TIoMQuantity2;
		
		private string _TIoMTUntCode2;
		
		private System.Nullable<double> _TIoMQuantity3;
		
		private string _TIoMTUntCode3;
		
		private System.Nullable<double> _TIoMCostAmount;
		
		private System.Nullable<double> _TIoMAmount;
		
		private string _TIoMDiscountText;
		
		private System.Nullable<decimal> _TIoMDiscountTotal;
		
		private System.Nullable<decimal> _TIoMNetAmount;
		
		private System.Nullable<short> _TIoMTaxType;
		
		private System.Nullable<decimal> _TIoMTaxBase;
		
		private System.Nullable<decimal> _TIoMWTAXBase;
		
		private System.Nullable<decimal> _TIoMAmountVAT;
		
		private System.Nullable<decimal> _TIoMAmountWTAX;
		
		private string _TIoMPromotionType;
		
		private string _TIoMFreeCode;
		
		private System.Nullable<short> _TIoMIsPremium;
		
		private string _TIoMDescription;
		
		private string _TIoMSourceNo;
		
		private System.Nullable<int> _TIoMSourceLn;
		
		private System.Nullable<System.DateTime> _TIoMSourceDate;
		
		private string _TIoMTWahCode;
		
		private string _TIoMTLctCode;
		
		private System.Nullable<decimal> _TIoMCommissionBase;
		
		private string _TIoMCommissionRate;
		
		private System.Nullable<decimal> _TIoMCommission;
		
		private System.Nullable<short> _TIoMFlag1;
		
		private System.Nullable<short> _TIoMFlag2;
		
		private System.Nullable<System.DateTime> _TIoMFlag3;
		
		private System.Nullable<decimal> _TIoMPremiumCost;
		
		private System.Nullable<double> _TIoMQuantityStock;
		
		private System.Nullable<double> _TIoMAVGWeighting;
		
		private System.Nullable<decimal> _TIoMDiscountBill;
		
		private System.Nullable<decimal> _TIoMDeposit;
		
		private string _TIoMTARWCode;
		
		private string _TIoMTRCACode;
		
		private System.Nullable<short> _TIoMStockFlag;
		
		private System.Nullable<double> _TIoMMinimumOrder;
		
		private string _TIoMWelfareRate;
		
		private System.Nullable<decimal> _TIoMControlQty;
		
		private System.Nullable<decimal> _TIoMWelfareAmount;
		
		private string _TIoMTPltCode;
		
		private System.Nullable<double> _TIoMTotalCN;
		
		private System.Nullable<double> _TIoMTotalCNArr;
		
		private System.Nullable<decimal> _TIoMQuantityPallet;
		
		private string _TIoMPOSName2;
		
		private System.Nullable<decimal> _TIoMQuantityBase;
		
		private EntityRef<VS4TARInvoice> _VS4TARInvoice;
		
		public VS4TARInvoiceMB()
		{
			this._VS4TARInvoice = default(EntityRef<VS4TARInvoice>);
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMTIvoNo", DbType="NVarChar(30) NOT NULL", CanBeNull=false, IsPrimaryKey=true)]
		public string TIoMTIvoNo
		{
			get
			{
				return this._TIoMTIvoNo;
			}
			set
			{
				if ((this._TIoMTIvoNo != value))
				{
					if (this._VS4TARInvoice.HasLoadedOrAssignedValue)
					{
						throw new System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException();
					}
					this.SendPropertyChanging();
					this._TIoMTIvoNo = value;
					this.SendPropertyChanged("TIoMTIvoNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMLn", DbType="Int NOT NULL", IsPrimaryKey=true)]
		public int TIoMLn
		{
			get
			{
				return this._TIoMLn;
			}
			set
			{
				if ((this._TIoMLn != value))
				{
					this.SendPropertyChanging();
					this._TIoMLn = value;
					this.SendPropertyChanged("TIoMLn");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMType", DbType="SmallInt")]
		public System.Nullable<short> TIoMType
		{
			get
			{
				return this._TIoMType;
			}
			set
			{
				if ((this._TIoMType != value))
				{
					this.SendPropertyChanging();
					this._TIoMType = value;
					this.SendPropertyChanged("TIoMType");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMGroupName", DbType="NVarChar(30)")]
		public string TIoMGroupName
		{
			get
			{
				return this._TIoMGroupName;
			}
			set
			{
				if ((this._TIoMGroupName != value))
				{
					this.SendPropertyChanging();
					this._TIoMGroupName = value;
					this.SendPropertyChanged("TIoMGroupName");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMJobCode", DbType="NVarChar(30)")]
		public string TIoMJobCode
		{
			get
			{
				return this._TIoMJobCode;
			}
			set
			{
				if ((this._TIoMJobCode != value))
				{
					this.SendPropertyChanging();
					this._TIoMJobCode = value;
					this.SendPropertyChanged("TIoMJobCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMTOInCode", DbType="NVarChar(50)")]
		public string TIoMTOInCode
		{
			get
			{
				return this._TIoMTOInCode;
			}
			set
			{
				if ((this._TIoMTOInCode != value))
				{
					this.SendPropertyChanging();
					this._TIoMTOInCode = value;
					this.SendPropertyChanged("TIoMTOInCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMTPOSCode", DbType="NVarChar(50)")]
		public string TIoMTPOSCode
		{
			get
			{
				return this._TIoMTPOSCode;
			}
			set
			{
				if ((this._TIoMTPOSCode != value))
				{
					this.SendPropertyChanging();
					this._TIoMTPOSCode = value;
					this.SendPropertyChanged("TIoMTPOSCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMSerialNo", DbType="NVarChar(30)")]
		public string TIoMSerialNo
		{
			get
			{
				return this._TIoMSerialNo;
			}
			set
			{
				if ((this._TIoMSerialNo != value))
				{
					this.SendPropertyChanging();
					this._TIoMSerialNo = value;
					this.SendPropertyChanged("TIoMSerialNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMCustom1", DbType="NVarChar(30)")]
		public string TIoMCustom1
		{
			get
			{
				return this._TIoMCustom1;
			}
			set
			{
				if ((this._TIoMCustom1 != value))
				{
					this.SendPropertyChanging();
					this._TIoMCustom1 = value;
					this.SendPropertyChanged("TIoMCustom1");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMCustom2", DbType="NVarChar(30)")]
		public string TIoMCustom2
		{
			get
			{
				return this._TIoMCustom2;
			}
			set
			{
				if ((this._TIoMCustom2 != value))
				{
					this.SendPropertyChanging();
					this._TIoMCustom2 = value;
					this.SendPropertyChanged("TIoMCustom2");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMCustom3", DbType="NVarChar(30)")]
		public string TIoMCustom3
		{
			get
			{
				return this._TIoMCustom3;
			}
			set
			{
				if ((this._TIoMCustom3 != value))
				{
					this.SendPropertyChanging();
					this._TIoMCustom3 = value;
					this.SendPropertyChanged("TIoMCustom3");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMCustom4", DbType="NVarChar(30)")]
		public string TIoMCustom4
		{
			get
			{
				return this._TIoMCustom4;
			}
			set
			{
				if ((this._TIoMCustom4 != value))
				{
					this.SendPropertyChanging();
					this._TIoMCustom4 = value;
					this.SendPropertyChanged("TIoMCustom4");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMCustom5", DbType="NVarChar(30)")]
		public string TIoMCustom5
		{
			get
			{
				return this._TIoMCustom5;
			}
			set
			{
				if ((this._TIoMCustom5 != value))
				{
					this.SendPropertyChanging();
					this._TIoMCustom5 = value;
					this.SendPropertyChanged("TIoMCustom5");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMShippingMark", DbType="NVarChar(255)")]
		public string TIoMShippingMark
		{
			get
			{
				return this._TIoMShippingMark;
			}
			set
			{
				if ((this._TIoMShippingMark != value))
				{
					this.SendPropertyChanging();
					this._TIoMShippingMark = value;
					this.SendPropertyChanged("TIoMShippingMark");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMPOSCode", DbType="NVarChar(50)")]
		public string TIoMPOSCode
		{
			get
			{
				return this._TIoMPOSCode;
			}
			set
			{
				if ((this._TIoMPOSCode != value))
				{
					this.SendPropertyChanging();
					this._TIoMPOSCode = value;
					this.SendPropertyChanged("TIoMPOSCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMFactoryCode", DbType="NVarChar(50)")]
		public string TIoMFactoryCode
		{
			get
			{
				return this._TIoMFactoryCode;
			}
			set
			{
				if ((this._TIoMFactoryCode != value))
				{
					this.SendPropertyChanging();
					this._TIoMFactoryCode = value;
					this.SendPropertyChanged("TIoMFactoryCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMPOSName", DbType="NVarChar(255)")]
		public string TIoMPOSName
		{
			get
			{
				return this._TIoMPOSName;
			}
			set
			{
				if ((this._TIoMPOSName != value))
				{
					this.SendPropertyChanging();
					this._TIoMPOSName = value;
					this.SendPropertyChanged("TIoMPOSName");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMCost", DbType="Money")]
		public System.Nullable<decimal> TIoMCost
		{
			get
			{
				return this._TIoMCost;
			}
			set
			{
				if ((this._TIoMCost != value))
				{
					this.SendPropertyChanging();
					this._TIoMCost = value;
					this.SendPropertyChanged("TIoMCost");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMPrice", DbType="Money")]
		public System.Nullable<decimal> TIoMPrice
		{
			get
			{
				return this._TIoMPrice;
			}
			set
			{
				if ((this._TIoMPrice != value))
				{
					this.SendPropertyChanging();
					this._TIoMPrice = value;
					this.SendPropertyChanged("TIoMPrice");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMPerQuantity", DbType="Float")]
		public System.Nullable<double> TIoMPerQuantity
		{
			get
			{
				return this._TIoMPerQuantity;
			}
			set
			{
				if ((this._TIoMPerQuantity != value))
				{
					this.SendPropertyChanging();
					this._TIoMPerQuantity = value;
					this.SendPropertyChanged("TIoMPerQuantity");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMUnitFactor", DbType="Float")]
		public System.Nullable<double> TIoMUnitFactor
		{
			get
			{
				return this._TIoMUnitFactor;
			}
			set
			{
				if ((this._TIoMUnitFactor != value))
				{
					this.SendPropertyChanging();
					this._TIoMUnitFactor = value;
					this.SendPropertyChanged("TIoMUnitFactor");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMAcceptError", DbType="NVarChar(30)")]
		public string TIoMAcceptError
		{
			get
			{
				return this._TIoMAcceptError;
			}
			set
			{
				if ((this._TIoMAcceptError != value))
				{
					this.SendPropertyChanging();
					this._TIoMAcceptError = value;
					this.SendPropertyChanged("TIoMAcceptError");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMUnitCalc", DbType="SmallInt")]
		public System.Nullable<short> TIoMUnitCalc
		{
			get
			{
				return this._TIoMUnitCalc;
			}
			set
			{
				if ((this._TIoMUnitCalc != value))
				{
					this.SendPropertyChanging();
					this._TIoMUnitCalc = value;
					this.SendPropertyChanged("TIoMUnitCalc");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMQuantityCalc", DbType="Float")]
		public System.Nullable<double> TIoMQuantityCalc
		{
			get
			{
				return this._TIoMQuantityCalc;
			}
			set
			{
				if ((this._TIoMQuantityCalc != value))
				{
					this.SendPropertyChanging();
					this._TIoMQuantityCalc = value;
					this.SendPropertyChanged("TIoMQuantityCalc");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMQuantityText", DbType="NVarChar(255)")]
		public string TIoMQuantityText
		{
			get
			{
				return this._TIoMQuantityText;
			}
			set
			{
				if ((this._TIoMQuantityText != value))
				{
					this.SendPropertyChanging();
					this._TIoMQuantityText = value;
					this.SendPropertyChanged("TIoMQuantityText");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMQuantity", DbType="Float")]
		public System.Nullable<double> TIoMQuantity
		{
			get
			{
				return this._TIoMQuantity;
			}
			set
			{
				if ((this._TIoMQuantity != value))
				{
					this.SendPropertyChanging();
					this._TIoMQuantity = value;
					this.SendPropertyChanged("TIoMQuantity");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMTUntCode", DbType="NVarChar(50)")]
		public string TIoMTUntCode
		{
			get
			{
				return this._TIoMTUntCode;
			}
			set
			{
				if ((this._TIoMTUntCode != value))
				{
					this.SendPropertyChanging();
					this._TIoMTUntCode = value;
					this.SendPropertyChanged("TIoMTUntCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMQuantity2", DbType="Float")]
		public System.Nullable<double> TIoMQuantity2
		{
			get
			{
				return this._TIoMQuantity2;
			}
			set
			{
				if ((this._TIoMQuantity2 != value))
				{
					this.SendPropertyChanging();
					this._TIoMQuantity2 = value;
					this.SendPropertyChanged("TIoMQuantity2");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMTUntCode2", DbType="NVarChar(50)")]
		public string TIoMTUntCode2
		{
			get
			{
				return this._TIoMTUntCode2;
			}
			set
			{
				if ((this._TIoMTUntCode2 != value))
				{
					this.SendPropertyChanging();
					this._TIoMTUntCode2 = value;
					this.SendPropertyChanged("TIoMTUntCode2");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMQuantity3", DbType="Float")]
		public System.Nullable<double> TIoMQuantity3
		{
			get
			{
				return this._TIoMQuantity3;
			}
			set
			{
				if ((this._TIoMQuantity3 != value))
				{
					this.SendPropertyChanging();
					this._TIoMQuantity3 = value;
					this.SendPropertyChanged("TIoMQuantity3");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMTUntCode3", DbType="NVarChar(50)")]
		public string TIoMTUntCode3
		{
			get
			{
				return this._TIoMTUntCode3;
			}
			set
			{
				if ((this._TIoMTUntCode3 != value))
				{
					this.SendPropertyChanging();
					this._TIoMTUntCode3 = value;
					this.SendPropertyChanged("TIoMTUntCode3");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMCostAmount", DbType="Float")]
		public System.Nullable<double> TIoMCostAmount
		{
			get
			{
				return this._TIoMCostAmount;
			}
			set
			{
				if ((this._TIoMCostAmount != value))
				{
					this.SendPropertyChanging();
					this._TIoMCostAmount = value;
					this.SendPropertyChanged("TIoMCostAmount");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMAmount", DbType="Float")]
		public System.Nullable<double> TIoMAmount
		{
			get
			{
				return this._TIoMAmount;
			}
			set
			{
				if ((this._TIoMAmount != value))
				{
					this.SendPropertyChanging();
					this._TIoMAmount = value;
					this.SendPropertyChanged("TIoMAmount");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMDiscountText", DbType="NVarChar(30)")]
		public string TIoMDiscountText
		{
			get
			{
				return this._TIoMDiscountText;
			}
			set
			{
				if ((this._TIoMDiscountText != value))
				{
					this.SendPropertyChanging();
					this._TIoMDiscountText = value;
					this.SendPropertyChanged("TIoMDiscountText");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMDiscountTotal", DbType="Money")]
		public System.Nullable<decimal> TIoMDiscountTotal
		{
			get
			{
				return this._TIoMDiscountTotal;
			}
			set
			{
				if ((this._TIoMDiscountTotal != value))
				{
					this.SendPropertyChanging();
					this._TIoMDiscountTotal = value;
					this.SendPropertyChanged("TIoMDiscountTotal");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMNetAmount", DbType="Money")]
		public System.Nullable<decimal> TIoMNetAmount
		{
			get
			{
				return this._TIoMNetAmount;
			}
			set
			{
				if ((this._TIoMNetAmount != value))
				{
					this.SendPropertyChanging();
					this._TIoMNetAmount = value;
					this.SendPropertyChanged("TIoMNetAmount");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMTaxType", DbType="SmallInt")]
		public System.Nullable<short> TIoMTaxType
		{
			get
			{
				return this._TIoMTaxType;
			}
			set
			{
				if ((this._TIoMTaxType != value))
				{
					this.SendPropertyChanging();
					this._TIoMTaxType = value;
					this.SendPropertyChanged("TIoMTaxType");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMTaxBase", DbType="Money")]
		public System.Nullable<decimal> TIoMTaxBase
		{
			get
			{
				return this._TIoMTaxBase;
			}
			set
			{
				if ((this._TIoMTaxBase != value))
				{
					this.SendPropertyChanging();
					this._TIoMTaxBase = value;
					this.SendPropertyChanged("TIoMTaxBase");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMWTAXBase", DbType="Money")]
		public System.Nullable<decimal> TIoMWTAXBase
		{
			get
			{
				return this._TIoMWTAXBase;
			}
			set
			{
				if ((this._TIoMWTAXBase != value))
				{
					this.SendPropertyChanging();
					this._TIoMWTAXBase = value;
					this.SendPropertyChanged("TIoMWTAXBase");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMAmountVAT", DbType="Money")]
		public System.Nullable<decimal> TIoMAmountVAT
		{
			get
			{
				return this._TIoMAmountVAT;
			}
			set
			{
				if ((this._TIoMAmountVAT != value))
				{
					this.SendPropertyChanging();
					this._TIoMAmountVAT = value;
					this.SendPropertyChanged("TIoMAmountVAT");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMAmountWTAX", DbType="Money")]
		public System.Nullable<decimal> TIoMAmountWTAX
		{
			get
			{
				return this._TIoMAmountWTAX;
			}
			set
			{
				if ((this._TIoMAmountWTAX != value))
				{
					this.SendPropertyChanging();
					this._TIoMAmountWTAX = value;
					this.SendPropertyChanged("TIoMAmountWTAX");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMPromotionType", DbType="NVarChar(15)")]
		public string TIoMPromotionType
		{
			get
			{
				return this._TIoMPromotionType;
			}
			set
			{
				if ((this._TIoMPromotionType != value))
				{
					this.SendPropertyChanging();
					this._TIoMPromotionType = value;
					this.SendPropertyChanged("TIoMPromotionType");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMFreeCode", DbType="NVarChar(30)")]
		public string TIoMFreeCode
		{
			get
			{
				return this._TIoMFreeCode;
			}
			set
			{
				if ((this._TIoMFreeCode != value))
				{
					this.SendPropertyChanging();
					this._TIoMFreeCode = value;
					this.SendPropertyChanged("TIoMFreeCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMIsPremium", DbType="SmallInt")]
		public System.Nullable<short> TIoMIsPremium
		{
			get
			{
				return this._TIoMIsPremium;
			}
			set
			{
				if ((this._TIoMIsPremium != value))
				{
					this.SendPropertyChanging();
					this._TIoMIsPremium = value;
					this.SendPropertyChanged("TIoMIsPremium");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMDescription", DbType="NVarChar(255)")]
		public string TIoMDescription
		{
			get
			{
				return this._TIoMDescription;
			}
			set
			{
				if ((this._TIoMDescription != value))
				{
					this.SendPropertyChanging();
					this._TIoMDescription = value;
					this.SendPropertyChanged("TIoMDescription");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMSourceNo", DbType="NVarChar(30)")]
		public string TIoMSourceNo
		{
			get
			{
				return this._TIoMSourceNo;
			}
			set
			{
				if ((this._TIoMSourceNo != value))
				{
					this.SendPropertyChanging();
					this._TIoMSourceNo = value;
					this.SendPropertyChanged("TIoMSourceNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMSourceLn", DbType="Int")]
		public System.Nullable<int> TIoMSourceLn
		{
			get
			{
				return this._TIoMSourceLn;
			}
			set
			{
				if ((this._TIoMSourceLn != value))
				{
					this.SendPropertyChanging();
					this._TIoMSourceLn = value;
					this.SendPropertyChanged("TIoMSourceLn");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMSourceDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIoMSourceDate
		{
			get
			{
				return this._TIoMSourceDate;
			}
			set
			{
				if ((this._TIoMSourceDate != value))
				{
					this.SendPropertyChanging();
					this._TIoMSourceDate = value;
					this.SendPropertyChanged("TIoMSourceDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMTWahCode", DbType="NVarChar(30)")]
		public string TIoMTWahCode
		{
			get
			{
				return this._TIoMTWahCode;
			}
			set
			{
				if ((this._TIoMTWahCode != value))
				{
					this.SendPropertyChanging();
					this._TIoMTWahCode = value;
					this.SendPropertyChanged("TIoMTWahCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMTLctCode", DbType="NVarChar(30)")]
		public string TIoMTLctCode
		{
			get
			{
				return this._TIoMTLctCode;
			}
			set
			{
				if ((this._TIoMTLctCode != value))
				{
					this.SendPropertyChanging();
					this._TIoMTLctCode = value;
					this.SendPropertyChanged("TIoMTLctCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMCommissionBase", DbType="Money")]
		public System.Nullable<decimal> TIoMCommissionBase
		{
			get
			{
				return this._TIoMCommissionBase;
			}
			set
			{
				if ((this._TIoMCommissionBase != value))
				{
					this.SendPropertyChanging();
					this._TIoMCommissionBase = value;
					this.SendPropertyChanged("TIoMCommissionBase");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMCommissionRate", DbType="NVarChar(30)")]
		public string TIoMCommissionRate
		{
			get
			{
				return this._TIoMCommissionRate;
			}
			set
			{
				if ((this._TIoMCommissionRate != value))
				{
					this.SendPropertyChanging();
					this._TIoMCommissionRate = value;
					this.SendPropertyChanged("TIoMCommissionRate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMCommission", DbType="Money")]
		public System.Nullable<decimal> TIoMCommission
		{
			get
			{
				return this._TIoMCommission;
			}
			set
			{
				if ((this._TIoMCommission != value))
				{
					this.SendPropertyChanging();
					this._TIoMCommission = value;
					this.SendPropertyChanged("TIoMCommission");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMFlag1", DbType="SmallInt")]
		public System.Nullable<short> TIoMFlag1
		{
			get
			{
				return this._TIoMFlag1;
			}
			set
			{
				if ((this._TIoMFlag1 != value))
				{
					this.SendPropertyChanging();
					this._TIoMFlag1 = value;
					this.SendPropertyChanged("TIoMFlag1");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMFlag2", DbType="SmallInt")]
		public System.Nullable<short> TIoMFlag2
		{
			get
			{
				return this._TIoMFlag2;
			}
			set
			{
				if ((this._TIoMFlag2 != value))
				{
					this.SendPropertyChanging();
					this._TIoMFlag2 = value;
					this.SendPropertyChanged("TIoMFlag2");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMFlag3", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIoMFlag3
		{
			get
			{
				return this._TIoMFlag3;
			}
			set
			{
				if ((this._TIoMFlag3 != value))
				{
					this.SendPropertyChanging();
					this._TIoMFlag3 = value;
					this.SendPropertyChanged("TIoMFlag3");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMPremiumCost", DbType="Money")]
		public System.Nullable<decimal> TIoMPremiumCost
		{
			get
			{
				return this._TIoMPremiumCost;
			}
			set
			{
				if ((this._TIoMPremiumCost != value))
				{
					this.SendPropertyChanging();
					this._TIoMPremiumCost = value;
					this.SendPropertyChanged("TIoMPremiumCost");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMQuantityStock", DbType="Float")]
		public System.Nullable<double> TIoMQuantityStock
		{
			get
			{
				return this._TIoMQuantityStock;
			}
			set
			{
				if ((this._TIoMQuantityStock != value))
				{
					this.SendPropertyChanging();
					this._TIoMQuantityStock = value;
					this.SendPropertyChanged("TIoMQuantityStock");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMAVGWeighting", DbType="Float")]
		public System.Nullable<double> TIoMAVGWeighting
		{
			get
			{
				return this._TIoMAVGWeighting;
			}
			set
			{
				if ((this._TIoMAVGWeighting != value))
				{
					this.SendPropertyChanging();
					this._TIoMAVGWeighting = value;
					this.SendPropertyChanged("TIoMAVGWeighting");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMDiscountBill", DbType="Money")]
		public System.Nullable<decimal> TIoMDiscountBill
		{
			get
			{
				return this._TIoMDiscountBill;
			}
			set
			{
				if ((this._TIoMDiscountBill != value))
				{
					this.SendPropertyChanging();
					this._TIoMDiscountBill = value;
					this.SendPropertyChanged("TIoMDiscountBill");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMDeposit", DbType="Money")]
		public System.Nullable<decimal> TIoMDeposit
		{
			get
			{
				return this._TIoMDeposit;
			}
			set
			{
				if ((this._TIoMDeposit != value))
				{
					this.SendPropertyChanging();
					this._TIoMDeposit = value;
					this.SendPropertyChanged("TIoMDeposit");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMTARWCode", DbType="NVarChar(30)")]
		public string TIoMTARWCode
		{
			get
			{
				return this._TIoMTARWCode;
			}
			set
			{
				if ((this._TIoMTARWCode != value))
				{
					this.SendPropertyChanging();
					this._TIoMTARWCode = value;
					this.SendPropertyChanged("TIoMTARWCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMTRCACode", DbType="NVarChar(30)")]
		public string TIoMTRCACode
		{
			get
			{
				return this._TIoMTRCACode;
			}
			set
			{
				if ((this._TIoMTRCACode != value))
				{
					this.SendPropertyChanging();
					this._TIoMTRCACode = value;
					this.SendPropertyChanged("TIoMTRCACode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMStockFlag", DbType="SmallInt")]
		public System.Nullable<short> TIoMStockFlag
		{
			get
			{
				return this._TIoMStockFlag;
			}
			set
			{
				if ((this._TIoMStockFlag != value))
				{
					this.SendPropertyChanging();
					this._TIoMStockFlag = value;
					this.SendPropertyChanged("TIoMStockFlag");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMMinimumOrder", DbType="Float")]
		public System.Nullable<double> TIoMMinimumOrder
		{
			get
			{
				return this._TIoMMinimumOrder;
			}
			set
			{
				if ((this._TIoMMinimumOrder != value))
				{
					this.SendPropertyChanging();
					this._TIoMMinimumOrder = value;
					this.SendPropertyChanged("TIoMMinimumOrder");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMWelfareRate", DbType="NVarChar(30)")]
		public string TIoMWelfareRate
		{
			get
			{
				return this._TIoMWelfareRate;
			}
			set
			{
				if ((this._TIoMWelfareRate != value))
				{
					this.SendPropertyChanging();
					this._TIoMWelfareRate = value;
					this.SendPropertyChanged("TIoMWelfareRate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMControlQty", DbType="Decimal(18,10)")]
		public System.Nullable<decimal> TIoMControlQty
		{
			get
			{
				return this._TIoMControlQty;
			}
			set
			{
				if ((this._TIoMControlQty != value))
				{
					this.SendPropertyChanging();
					this._TIoMControlQty = value;
					this.SendPropertyChanged("TIoMControlQty");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMWelfareAmount", DbType="Money")]
		public System.Nullable<decimal> TIoMWelfareAmount
		{
			get
			{
				return this._TIoMWelfareAmount;
			}
			set
			{
				if ((this._TIoMWelfareAmount != value))
				{
					this.SendPropertyChanging();
					this._TIoMWelfareAmount = value;
					this.SendPropertyChanged("TIoMWelfareAmount");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMTPltCode", DbType="NVarChar(30)")]
		public string TIoMTPltCode
		{
			get
			{
				return this._TIoMTPltCode;
			}
			set
			{
				if ((this._TIoMTPltCode != value))
				{
					this.SendPropertyChanging();
					this._TIoMTPltCode = value;
					this.SendPropertyChanged("TIoMTPltCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMTotalCN", DbType="Float")]
		public System.Nullable<double> TIoMTotalCN
		{
			get
			{
				return this._TIoMTotalCN;
			}
			set
			{
				if ((this._TIoMTotalCN != value))
				{
					this.SendPropertyChanging();
					this._TIoMTotalCN = value;
					this.SendPropertyChanged("TIoMTotalCN");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMTotalCNArr", DbType="Float")]
		public System.Nullable<double> TIoMTotalCNArr
		{
			get
			{
				return this._TIoMTotalCNArr;
			}
			set
			{
				if ((this._TIoMTotalCNArr != value))
				{
					this.SendPropertyChanging();
					this._TIoMTotalCNArr = value;
					this.SendPropertyChanged("TIoMTotalCNArr");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMQuantityPallet", DbType="Decimal(18,10)")]
		public System.Nullable<decimal> TIoMQuantityPallet
		{
			get
			{
				return this._TIoMQuantityPallet;
			}
			set
			{
				if ((this._TIoMQuantityPallet != value))
				{
					this.SendPropertyChanging();
					this._TIoMQuantityPallet = value;
					this.SendPropertyChanged("TIoMQuantityPallet");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMPOSName2", DbType="NVarChar(255)")]
		public string TIoMPOSName2
		{
			get
			{
				return this._TIoMPOSName2;
			}
			set
			{
				if ((this._TIoMPOSName2 != value))
				{
					this.SendPropertyChanging();
					this._TIoMPOSName2 = value;
					this.SendPropertyChanged("TIoMPOSName2");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIoMQuantityBase", DbType="Decimal(18,10)")]
		public System.Nullable<decimal> TIoMQuantityBase
		{
			get
			{
				return this._TIoMQuantityBase;
			}
			set
			{
				if ((this._TIoMQuantityBase != value))
				{
					this.SendPropertyChanging();
					this._TIoMQuantityBase = value;
					this.SendPropertyChanged("TIoMQuantityBase");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.AssociationAttribute(Name="VS4TARInvoice_VS4TARInvoiceMB", Storage="_VS4TARInvoice", ThisKey="TIoMTIvoNo", OtherKey="TIvoNo", IsForeignKey=true)]
		public VS4TARInvoice VS4TARInvoice
		{
			get
			{
				return this._VS4TARInvoice.Entity;
			}
			set
			{
				VS4TARInvoice previousValue = this._VS4TARInvoice.Entity;
				if (((previousValue != value) 
							|| (this._VS4TARInvoice.HasLoadedOrAssignedValue == false)))
				{
					this.SendPropertyChanging();
					if ((previousValue != null))
					{
						this._VS4TARInvoice.Entity = null;
						previousValue.VS4TARInvoiceMBs.Remove(this);
					}
					this._VS4TARInvoice.Entity = value;
					if ((value != null))
					{
						value.VS4TARInvoiceMBs.Add(this);
						this._TIoMTIvoNo = value.TIvoNo;
					}
					else
					{
						this._TIoMTIvoNo = default(string);
					}
					this.SendPropertyChanged("VS4TARInvoice");
				}
			}
		}
		
		public event PropertyChangingEventHandler PropertyChanging;
		
		public event PropertyChangedEventHandler PropertyChanged;
		
		protected virtual void SendPropertyChanging()
		{
			if ((this.PropertyChanging != null))
			{
				this.PropertyChanging(this, emptyChangingEventArgs);
			}
		}
		
		protected virtual void SendPropertyChanged(String propertyName)
		{
			if ((this.PropertyChanged != null))
			{
				this.PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
			}
		}
	}
}
#pragma warning restore 1591
