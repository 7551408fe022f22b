#pragma warning disable 1591

namespace Syrono.Cloud.dbContext
{
	using System.Data.Linq;
	using System.Data.Linq.Mapping;
	using System.Data;
	using System.Linq.Expressions;
	using System.ComponentModel;
	using System;

	[global::System.Data.Linq.Mapping.TableAttribute(Name="dbo.VS4TSO")]
	public class VS4TSO : INotifyPropertyChanging, INotifyPropertyChanged
	{
		
		private static PropertyChangingEventArgs emptyChangingEventArgs = new PropertyChangingEventArgs(String.Empty);
		
		private string _TSODNo;
		
		private string _TSODTSBkCode;
		
		private string _TSODTRCACode;
		
		private System.Nullable<short> _TSODMode;
		
		private string _TSODCode;
		
		private System.Nullable<short> _TSODType;
		
		private System.Nullable<System.DateTime> _TSODDate;
		
		private System.Nullable<System.DateTime> _TSODDueDate;
		
		private string _TSODRefNo;
		
		private System.Nullable<System.DateTime> _TSODRefDate;
		
		private System.Nullable<int> _TSODBODeposit;
		
		private string _TSODTPrjCode;
		
		private string _TSODTBraCode;
		
		private string _TSODTEmpCode;
		
		private string _TSODSaleName;
		
		private string _TSODGuideText;
		
		private string _TSODEmpText;
		
		private System.Nullable<System.DateTime> _TSODDeliveryDate;
		
		private string _TSODDeliveryTo;
		
		private string _TSODTARNCode;
		
		private string _TSODTARDCode;
		
		private string _TSODContactNote;
		
		private string _TSODContactName;
		
		private string _TSODCustomerName;
		
		private string _TSODCusAddress;
		
		private string _TSODConsignee;
		
		private string _TSODNotifyParty;
		
		private System.Nullable<decimal> _TSODCostTotal;
		
		private System.Nullable<short> _TSODPriceChannel;
		
		private System.Nullable<decimal> _TSODDiscountList;
		
		private System.Nullable<decimal> _TSODSubTotal;
		
		private string _TSODDiscountText;
		
		private System.Nullable<decimal> _TSODDiscountTotal;
		
		private System.Nullable<decimal> _TSODNetTotal;
		
		private string _TSODDepositText;
		
		private System.Nullable<decimal> _TSODDeposit;
		
		private System.Nullable<decimal> _TSODTotal;
		
		private System.Nullable<decimal> _TSODTotalFOB;
		
		private string _TSODTCurCode;
		
		private System.Nullable<decimal> _TSODExchangeRate;
		
		private System.Nullable<decimal> _TSODTotalInRate;
		
		private System.Nullable<short> _TSODVATType;
		
		private System.Nullable<float> _TSODVATRate;
		
		private System.Nullable<decimal> _TSODTaxBase;
		
		private System.Nullable<decimal> _TSODVATTotal;
		
		private System.Nullable<decimal> _TSODGrandTotal;
		
		private System.Nullable<decimal> _TSODNOTAXTotal;
		
		private System.Nullable<decimal> _TSODWTAXBase;
		
		private System.Nullable<float> _TSODWTaxRate;
		
		private System.Nullable<decimal> _TSODWTaxTotal;
		
		private System.Nullable<decimal> _TSODNetPayment;
		
		private System.Nullable<decimal> _TSODAdjustTotal;
		
		private System.Nullable<decimal> _TSODRewardTotal;
		
		private System.Nullable<decimal> _TSODPremiumTotal;
		
		private System.Nullable<decimal> _TSODCommissionBase;
		
		private string _TSODCommissionRate;
		
		private System.Nullable<decimal> _TSODCommission;
		
		private string _TSODBaseIncoType;
		
		private string _TSODIncoType;
		
		private string _TSODIncoterms;
		
		private System.Nullable<decimal> _TSODOtherFee;
		
		private System.Nullable<decimal> _TSODTransportFee;
		
		private System.Nullable<decimal> _TSODHandlingFee;
		
		private System.Nullable<decimal> _TSODFreightFee;
		
		private System.Nullable<decimal> _TSODInsurance;
		
		private System.Nullable<decimal> _TSODTransportDesc;
		
		private System.Nullable<decimal> _TSODDuty;
		
		private string _TSODShipBy;
		
		private string _TSODCountryOrigin;
		
		private string _TSODDestination;
		
		private string _TSODCondition;
		
		private System.Nullable<short> _TSODConditionDay;
		
		private System.Nullable<float> _TSODCondition1;
		
		private System.Nullable<short> _TSODConditionDay1;
		
		private string _TSODPaymentNote;
		
		private string _TSODStatementNote;
		
		private string _TSODDeliveryNote;
		
		private string _TSODPackingNote;
		
		private System.Nullable<short> _TSODDayAvailable;
		
		private string _TSODDescription;
		
		private string _TSODCustom1;
		
		private string _TSODCustom2;
		
		private string _TSODCustom3;
		
		private string _TSODCustom4;
		
		private string _TSODCustom5;
		
		private System.Nullable<short> _TSODInvoiceStatus;
		
		private System.Nullable<short> _TSODVerifyStatus;
		
		private string _TSODTSOTCode;
		
		private System.Nullable<short> _TSODDeliveryStatus;
		
		private System.Nullable<System.DateTime> _TSODFinishDate;
		
		private string _TSODCreateCode;
		
		private string _TSODCreateBy;
		
		private System.Nullable<System.DateTime> _TSODCreateDate;
		
		private string _TSODEditCode;
		
		private string _TSODEditBy;
		
		private System.Nullable<System.DateTime> _TSODEditDate;
		
		private System.Nullable<short> _TSODConfirmStatus;
		
		private string _TSODConfirmBy;
		
		private System.Nullable<System.DateTime> _TSODConfirmDate;
		
		private System.Nullable<short> _TSODApproveStatus;
		
		private string _TSODApproveBy;
		
		private System.Nullable<System.DateTime> _TSODApproveDate;
		
		private string _TSODApproveNote;
		
		private System.Nullable<short> _TSODRevision;
		
		private string _TSODReviseBy;
		
		private System.Nullable<short> _TSODCancelStatus;
		
		private string _TSODCancelNo;
		
		private string _TSODCancelBy;
		
		private System.Nullable<System.DateTime> _TSODCancelDate;
		
		private string _TSODCancelNote;
		
		private System.Nullable<short> _TSODFlag1;
		
		private System.Nullable<short> _TSODFlag2;
		
		private System.Nullable<System.DateTime> _TSODFlag3;
		
		private System.Nullable<decimal> _TSODPMCostTotal;
		
		private System.Nullable<int> _TSODTOTNLn;
		
		private System.Nullable<System.DateTime> _TSODTime;
		
		private System.Nullable<System.DateTime> _TSODDeliveryTime;
		
		private System.Nullable<System.DateTime> _TSODStartDate;
		
		private System.Nullable<System.DateTime> _TSODLoadingDate;
		
		private System.Nullable<System.DateTime> _TSODStartAgingDate;
		
		private System.Nullable<decimal> _TSODArrears;
		
		private string _TSODNote;
		
		private string _TSODTAPNCode;
		
		private string _TSODCheckPoint;
		
		private System.Nullable<decimal> _TSODCreditUseTotal;
		
		private string _TSODRefNo2;
		
		private string _TSODTARWCode;
		
		private System.Nullable<short> _TSODBalanceFlag;
		
		private EntitySet<VS4TSOMB> _VS4TSOMBs;

	    public VS4TSO()
		{
			this._VS4TSOMBs = new EntitySet<VS4TSOMB>(new Action<VS4TSOMB>(this.attach_VS4TSOMBs), new Action<VS4TSOMB>(this.detach_VS4TSOMBs));
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODNo", DbType="NVarChar(30) NOT NULL", CanBeNull=false, IsPrimaryKey=true)]
		public string TSODNo
		{
			get
			{
				return this._TSODNo;
			}
			set
			{
				if ((this._TSODNo != value))
				{
					this.SendPropertyChanging();
					this._TSODNo = value;
					this.SendPropertyChanged("TSODNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTSBkCode", DbType="NVarChar(30) NOT NULL", CanBeNull=false)]
		public string TSODTSBkCode
		{
			get
			{
				return this._TSODTSBkCode;
			}
			set
			{
				if ((this._TSODTSBkCode != value))
				{
					this.SendPropertyChanging();
					this._TSODTSBkCode = value;
					this.SendPropertyChanged("TSODTSBkCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTRCACode", DbType="NVarChar(30) NOT NULL", CanBeNull=false)]
		public string TSODTRCACode
		{
			get
			{
				return this._TSODTRCACode;
			}
			set
			{
				if ((this._TSODTRCACode != value))
				{
					this.SendPropertyChanging();
					this._TSODTRCACode = value;
					this.SendPropertyChanged("TSODTRCACode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODMode", DbType="SmallInt")]
		public System.Nullable<short> TSODMode
		{
			get
			{
				return this._TSODMode;
			}
			set
			{
				if ((this._TSODMode != value))
				{
					this.SendPropertyChanging();
					this._TSODMode = value;
					this.SendPropertyChanged("TSODMode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCode", DbType="NVarChar(30)")]
		public string TSODCode
		{
			get
			{
				return this._TSODCode;
			}
			set
			{
				if ((this._TSODCode != value))
				{
					this.SendPropertyChanging();
					this._TSODCode = value;
					this.SendPropertyChanged("TSODCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODType", DbType="SmallInt")]
		public System.Nullable<short> TSODType
		{
			get
			{
				return this._TSODType;
			}
			set
			{
				if ((this._TSODType != value))
				{
					this.SendPropertyChanging();
					this._TSODType = value;
					this.SendPropertyChanged("TSODType");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODDate
		{
			get
			{
				return this._TSODDate;
			}
			set
			{
				if ((this._TSODDate != value))
				{
					this.SendPropertyChanging();
					this._TSODDate = value;
					this.SendPropertyChanged("TSODDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDueDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODDueDate
		{
			get
			{
				return this._TSODDueDate;
			}
			set
			{
				if ((this._TSODDueDate != value))
				{
					this.SendPropertyChanging();
					this._TSODDueDate = value;
					this.SendPropertyChanged("TSODDueDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODRefNo", DbType="NVarChar(30)")]
		public string TSODRefNo
		{
			get
			{
				return this._TSODRefNo;
			}
			set
			{
				if ((this._TSODRefNo != value))
				{
					this.SendPropertyChanging();
					this._TSODRefNo = value;
					this.SendPropertyChanged("TSODRefNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODRefDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODRefDate
		{
			get
			{
				return this._TSODRefDate;
			}
			set
			{
				if ((this._TSODRefDate != value))
				{
					this.SendPropertyChanging();
					this._TSODRefDate = value;
					this.SendPropertyChanged("TSODRefDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODBODeposit", DbType="Int")]
		public System.Nullable<int> TSODBODeposit
		{
			get
			{
				return this._TSODBODeposit;
			}
			set
			{
				if ((this._TSODBODeposit != value))
				{
					this.SendPropertyChanging();
					this._TSODBODeposit = value;
					this.SendPropertyChanged("TSODBODeposit");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTPrjCode", DbType="NVarChar(30) NOT NULL", CanBeNull=false)]
		public string TSODTPrjCode
		{
			get
			{
				return this._TSODTPrjCode;
			}
			set
			{
				if ((this._TSODTPrjCode != value))
				{
					this.SendPropertyChanging();
					this._TSODTPrjCode = value;
					this.SendPropertyChanged("TSODTPrjCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTBraCode", DbType="NVarChar(30)")]
		public string TSODTBraCode
		{
			get
			{
				return this._TSODTBraCode;
			}
			set
			{
				if ((this._TSODTBraCode != value))
				{
					this.SendPropertyChanging();
					this._TSODTBraCode = value;
					this.SendPropertyChanged("TSODTBraCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTEmpCode", DbType="NVarChar(30)")]
		public string TSODTEmpCode
		{
			get
			{
				return this._TSODTEmpCode;
			}
			set
			{
				if ((this._TSODTEmpCode != value))
				{
					this.SendPropertyChanging();
					this._TSODTEmpCode = value;
					this.SendPropertyChanged("TSODTEmpCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODSaleName", DbType="NVarChar(140)")]
		public string TSODSaleName
		{
			get
			{
				return this._TSODSaleName;
			}
			set
			{
				if ((this._TSODSaleName != value))
				{
					this.SendPropertyChanging();
					this._TSODSaleName = value;
					this.SendPropertyChanged("TSODSaleName");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODGuideText", DbType="NVarChar(100)")]
		public string TSODGuideText
		{
			get
			{
				return this._TSODGuideText;
			}
			set
			{
				if ((this._TSODGuideText != value))
				{
					this.SendPropertyChanging();
					this._TSODGuideText = value;
					this.SendPropertyChanged("TSODGuideText");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODEmpText", DbType="NVarChar(100)")]
		public string TSODEmpText
		{
			get
			{
				return this._TSODEmpText;
			}
			set
			{
				if ((this._TSODEmpText != value))
				{
					this.SendPropertyChanging();
					this._TSODEmpText = value;
					this.SendPropertyChanged("TSODEmpText");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDeliveryDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODDeliveryDate
		{
			get
			{
				return this._TSODDeliveryDate;
			}
			set
			{
				if ((this._TSODDeliveryDate != value))
				{
					this.SendPropertyChanging();
					this._TSODDeliveryDate = value;
					this.SendPropertyChanged("TSODDeliveryDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDeliveryTo", DbType="NVarChar(255)")]
		public string TSODDeliveryTo
		{
			get
			{
				return this._TSODDeliveryTo;
			}
			set
			{
				if ((this._TSODDeliveryTo != value))
				{
					this.SendPropertyChanging();
					this._TSODDeliveryTo = value;
					this.SendPropertyChanged("TSODDeliveryTo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTARNCode", DbType="NVarChar(30) NOT NULL", CanBeNull=false)]
		public string TSODTARNCode
		{
			get
			{
				return this._TSODTARNCode;
			}
			set
			{
				if ((this._TSODTARNCode != value))
				{
					this.SendPropertyChanging();
					this._TSODTARNCode = value;
					this.SendPropertyChanged("TSODTARNCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTARDCode", DbType="NVarChar(30)")]
		public string TSODTARDCode
		{
			get
			{
				return this._TSODTARDCode;
			}
			set
			{
				if ((this._TSODTARDCode != value))
				{
					this.SendPropertyChanging();
					this._TSODTARDCode = value;
					this.SendPropertyChanged("TSODTARDCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODContactNote", DbType="NVarChar(50)")]
		public string TSODContactNote
		{
			get
			{
				return this._TSODContactNote;
			}
			set
			{
				if ((this._TSODContactNote != value))
				{
					this.SendPropertyChanging();
					this._TSODContactNote = value;
					this.SendPropertyChanged("TSODContactNote");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODContactName", DbType="NVarChar(160)")]
		public string TSODContactName
		{
			get
			{
				return this._TSODContactName;
			}
			set
			{
				if ((this._TSODContactName != value))
				{
					this.SendPropertyChanging();
					this._TSODContactName = value;
					this.SendPropertyChanged("TSODContactName");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCustomerName", DbType="NVarChar(200)")]
		public string TSODCustomerName
		{
			get
			{
				return this._TSODCustomerName;
			}
			set
			{
				if ((this._TSODCustomerName != value))
				{
					this.SendPropertyChanging();
					this._TSODCustomerName = value;
					this.SendPropertyChanged("TSODCustomerName");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCusAddress", DbType="NVarChar(255)")]
		public string TSODCusAddress
		{
			get
			{
				return this._TSODCusAddress;
			}
			set
			{
				if ((this._TSODCusAddress != value))
				{
					this.SendPropertyChanging();
					this._TSODCusAddress = value;
					this.SendPropertyChanged("TSODCusAddress");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODConsignee", DbType="NVarChar(255)")]
		public string TSODConsignee
		{
			get
			{
				return this._TSODConsignee;
			}
			set
			{
				if ((this._TSODConsignee != value))
				{
					this.SendPropertyChanging();
					this._TSODConsignee = value;
					this.SendPropertyChanged("TSODConsignee");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODNotifyParty", DbType="NVarChar(255)")]
		public string TSODNotifyParty
		{
			get
			{
				return this._TSODNotifyParty;
			}
			set
			{
				if ((this._TSODNotifyParty != value))
				{
					this.SendPropertyChanging();
					this._TSODNotifyParty = value;
					this.SendPropertyChanged("TSODNotifyParty");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCostTotal", DbType="Money")]
		public System.Nullable<decimal> TSODCostTotal
		{
			get
			{
				return this._TSODCostTotal;
			}
			set
			{
				if ((this._TSODCostTotal != value))
				{
					this.SendPropertyChanging();
					this._TSODCostTotal = value;
					this.SendPropertyChanged("TSODCostTotal");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODPriceChannel", DbType="SmallInt")]
		public System.Nullable<short> TSODPriceChannel
		{
			get
			{
				return this._TSODPriceChannel;
			}
			set
			{
				if ((this._TSODPriceChannel != value))
				{
					this.SendPropertyChanging();
					this._TSODPriceChannel = value;
					this.SendPropertyChanged("TSODPriceChannel");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDiscountList", DbType="Money")]
		public System.Nullable<decimal> TSODDiscountList
		{
			get
			{
				return this._TSODDiscountList;
			}
			set
			{
				if ((this._TSODDiscountList != value))
				{
					this.SendPropertyChanging();
					this._TSODDiscountList = value;
					this.SendPropertyChanged("TSODDiscountList");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODSubTotal", DbType="Money")]
		public System.Nullable<decimal> TSODSubTotal
		{
			get
			{
				return this._TSODSubTotal;
			}
			set
			{
				if ((this._TSODSubTotal != value))
				{
					this.SendPropertyChanging();
					this._TSODSubTotal = value;
					this.SendPropertyChanged("TSODSubTotal");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDiscountText", DbType="NVarChar(30)")]
		public string TSODDiscountText
		{
			get
			{
				return this._TSODDiscountText;
			}
			set
			{
				if ((this._TSODDiscountText != value))
				{
					this.SendPropertyChanging();
					this._TSODDiscountText = value;
					this.SendPropertyChanged("TSODDiscountText");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDiscountTotal", DbType="Money")]
		public System.Nullable<decimal> TSODDiscountTotal
		{
			get
			{
				return this._TSODDiscountTotal;
			}
			set
			{
				if ((this._TSODDiscountTotal != value))
				{
					this.SendPropertyChanging();
					this._TSODDiscountTotal = value;
					this.SendPropertyChanged("TSODDiscountTotal");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODNetTotal", DbType="Money")]
		public System.Nullable<decimal> TSODNetTotal
		{
			get
			{
				return this._TSODNetTotal;
			}
			set
			{
				if ((this._TSODNetTotal != value))
				{
					this.SendPropertyChanging();
					this._TSODNetTotal = value;
					this.SendPropertyChanged("TSODNetTotal");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDepositText", DbType="NVarChar(30)")]
		public string TSODDepositText
		{
			get
			{
				return this._TSODDepositText;
			}
			set
			{
				if ((this._TSODDepositText != value))
				{
					this.SendPropertyChanging();
					this._TSODDepositText = value;
					this.SendPropertyChanged("TSODDepositText");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDeposit", DbType="Money")]
		public System.Nullable<decimal> TSODDeposit
		{
			get
			{
				return this._TSODDeposit;
			}
			set
			{
				if ((this._TSODDeposit != value))
				{
					this.SendPropertyChanging();
					this._TSODDeposit = value;
					this.SendPropertyChanged("TSODDeposit");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTotal", DbType="Money")]
		public System.Nullable<decimal> TSODTotal
		{
			get
			{
				return this._TSODTotal;
			}
			set
			{
				if ((this._TSODTotal != value))
				{
					this.SendPropertyChanging();
					this._TSODTotal = value;
					this.SendPropertyChanged("TSODTotal");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTotalFOB", DbType="Money")]
		public System.Nullable<decimal> TSODTotalFOB
		{
			get
			{
				return this._TSODTotalFOB;
			}
			set
			{
				if ((this._TSODTotalFOB != value))
				{
					this.SendPropertyChanging();
					this._TSODTotalFOB = value;
					this.SendPropertyChanged("TSODTotalFOB");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTCurCode", DbType="NVarChar(5)")]
		public string TSODTCurCode
		{
			get
			{
				return this._TSODTCurCode;
			}
			set
			{
				if ((this._TSODTCurCode != value))
				{
					this.SendPropertyChanging();
					this._TSODTCurCode = value;
					this.SendPropertyChanged("TSODTCurCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODExchangeRate", DbType="Money")]
		public System.Nullable<decimal> TSODExchangeRate
		{
			get
			{
				return this._TSODExchangeRate;
			}
			set
			{
				if ((this._TSODExchangeRate != value))
				{
					this.SendPropertyChanging();
					this._TSODExchangeRate = value;
					this.SendPropertyChanged("TSODExchangeRate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTotalInRate", DbType="Money")]
		public System.Nullable<decimal> TSODTotalInRate
		{
			get
			{
				return this._TSODTotalInRate;
			}
			set
			{
				if ((this._TSODTotalInRate != value))
				{
					this.SendPropertyChanging();
					this._TSODTotalInRate = value;
					this.SendPropertyChanged("TSODTotalInRate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODVATType", DbType="SmallInt")]
		public System.Nullable<short> TSODVATType
		{
			get
			{
				return this._TSODVATType;
			}
			set
			{
				if ((this._TSODVATType != value))
				{
					this.SendPropertyChanging();
					this._TSODVATType = value;
					this.SendPropertyChanged("TSODVATType");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODVATRate", DbType="Real")]
		public System.Nullable<float> TSODVATRate
		{
			get
			{
				return this._TSODVATRate;
			}
			set
			{
				if ((this._TSODVATRate != value))
				{
					this.SendPropertyChanging();
					this._TSODVATRate = value;
					this.SendPropertyChanged("TSODVATRate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTaxBase", DbType="Money")]
		public System.Nullable<decimal> TSODTaxBase
		{
			get
			{
				return this._TSODTaxBase;
			}
			set
			{
				if ((this._TSODTaxBase != value))
				{
					this.SendPropertyChanging();
					this._TSODTaxBase = value;
					this.SendPropertyChanged("TSODTaxBase");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODVATTotal", DbType="Money")]
		public System.Nullable<decimal> TSODVATTotal
		{
			get
			{
				return this._TSODVATTotal;
			}
			set
			{
				if ((this._TSODVATTotal != value))
				{
					this.SendPropertyChanging();
					this._TSODVATTotal = value;
					this.SendPropertyChanged("TSODVATTotal");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODGrandTotal", DbType="Money")]
		public System.Nullable<decimal> TSODGrandTotal
		{
			get
			{
				return this._TSODGrandTotal;
			}
			set
			{
				if ((this._TSODGrandTotal != value))
				{
					this.SendPropertyChanging();
					this._TSODGrandTotal = value;
					this.SendPropertyChanged("TSODGrandTotal");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODNOTAXTotal", DbType="Money")]
		public System.Nullable<decimal> TSODNOTAXTotal
		{
			get
			{
				return this._TSODNOTAXTotal;
			}
			set
			{
				if ((this._TSODNOTAXTotal != value))
				{
					this.SendPropertyChanging();
					this._TSODNOTAXTotal = value;
					this.SendPropertyChanged("TSODNOTAXTotal");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODWTAXBase", DbType="Money")]
		public System.Nullable<decimal> TSODWTAXBase
		{
			get
			{
				return this._TSODWTAXBase;
			}
			set
			{
				if ((this._TSODWTAXBase != value))
				{
					this.SendPropertyChanging();
					this._TSODWTAXBase = value;
					this.SendPropertyChanged("TSODWTAXBase");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODWTaxRate", DbType="Real")]
		public System.Nullable<float> TSODWTaxRate
		{
			get
			{
				return this._TSODWTaxRate;
			}
			set
			{
				if ((this._TSODWTaxRate != value))
				{
					this.SendPropertyChanging();
					this._TSODWTaxRate = value;
					this.SendPropertyChanged("TSODWTaxRate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODWTaxTotal", DbType="Money")]
		public System.Nullable<decimal> TSODWTaxTotal
		{
			get
			{
				return this._TSODWTaxTotal;
			}
			set
			{
				if ((this._TSODWTaxTotal != value))
				{
					this.SendPropertyChanging();
					this._TSODWTaxTotal = value;
					this.SendPropertyChanged("TSODWTaxTotal");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODNetPayment", DbType="Money")]
		public System.Nullable<decimal> TSODNetPayment
		{
			get
			{
				return this._TSODNetPayment;
			}
			set
			{
				if ((this._TSODNetPayment != value))
				{
					this.SendPropertyChanging();
					this._TSODNetPayment = value;
					this.SendPropertyChanged("TSODNetPayment");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODAdjustTotal", DbType="Money")]
		public System.Nullable<decimal> TSODAdjustTotal
		{
			get
			{
				return this._TSODAdjustTotal;
			}
			set
			{
				if ((this._TSODAdjustTotal != value))
				{
					this.SendPropertyChanging();
					this._TSODAdjustTotal = value;
					this.SendPropertyChanged("TSODAdjustTotal");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODRewardTotal", DbType="Money")]
		public System.Nullable<decimal> TSODRewardTotal
		{
			get
			{
				return this._TSODRewardTotal;
			}
			set
			{
				if ((this._TSODRewardTotal != value))
				{
					this.SendPropertyChanging();
					this._TSODRewardTotal = value;
					this.SendPropertyChanged("TSODRewardTotal");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODPremiumTotal", DbType="Money")]
		public System.Nullable<decimal> TSODPremiumTotal
		{
			get
			{
				return this._TSODPremiumTotal;
			}
			set
			{
				if ((this._TSODPremiumTotal != value))
				{
					this.SendPropertyChanging();
					this._TSODPremiumTotal = value;
					this.SendPropertyChanged("TSODPremiumTotal");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCommissionBase", DbType="Money")]
		public System.Nullable<decimal> TSODCommissionBase
		{
			get
			{
				return this._TSODCommissionBase;
			}
			set
			{
				if ((this._TSODCommissionBase != value))
				{
					this.SendPropertyChanging();
					this._TSODCommissionBase = value;
					this.SendPropertyChanged("TSODCommissionBase");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCommissionRate", DbType="NVarChar(30)")]
		public string TSODCommissionRate
		{
			get
			{
				return this._TSODCommissionRate;
			}
			set
			{
				if ((this._TSODCommissionRate != value))
				{
					this.SendPropertyChanging();
					this._TSODCommissionRate = value;
					this.SendPropertyChanged("TSODCommissionRate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCommission", DbType="Money")]
		public System.Nullable<decimal> TSODCommission
		{
			get
			{
				return this._TSODCommission;
			}
			set
			{
				if ((this._TSODCommission != value))
				{
					this.SendPropertyChanging();
					this._TSODCommission = value;
					this.SendPropertyChanged("TSODCommission");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODBaseIncoType", DbType="NVarChar(3)")]
		public string TSODBaseIncoType
		{
			get
			{
				return this._TSODBaseIncoType;
			}
			set
			{
				if ((this._TSODBaseIncoType != value))
				{
					this.SendPropertyChanging();
					this._TSODBaseIncoType = value;
					this.SendPropertyChanged("TSODBaseIncoType");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODIncoType", DbType="NVarChar(3)")]
		public string TSODIncoType
		{
			get
			{
				return this._TSODIncoType;
			}
			set
			{
				if ((this._TSODIncoType != value))
				{
					this.SendPropertyChanging();
					this._TSODIncoType = value;
					this.SendPropertyChanged("TSODIncoType");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODIncoterms", DbType="NVarChar(50)")]
		public string TSODIncoterms
		{
			get
			{
				return this._TSODIncoterms;
			}
			set
			{
				if ((this._TSODIncoterms != value))
				{
					this.SendPropertyChanging();
					this._TSODIncoterms = value;
					this.SendPropertyChanged("TSODIncoterms");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODOtherFee", DbType="Money")]
		public System.Nullable<decimal> TSODOtherFee
		{
			get
			{
				return this._TSODOtherFee;
			}
			set
			{
				if ((this._TSODOtherFee != value))
				{
					this.SendPropertyChanging();
					this._TSODOtherFee = value;
					this.SendPropertyChanged("TSODOtherFee");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTransportFee", DbType="Money")]
		public System.Nullable<decimal> TSODTransportFee
		{
			get
			{
				return this._TSODTransportFee;
			}
			set
			{
				if ((this._TSODTransportFee != value))
				{
					this.SendPropertyChanging();
					this._TSODTransportFee = value;
					this.SendPropertyChanged("TSODTransportFee");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODHandlingFee", DbType="Money")]
		public System.Nullable<decimal> TSODHandlingFee
		{
			get
			{
				return this._TSODHandlingFee;
			}
			set
			{
				if ((this._TSODHandlingFee != value))
				{
					this.SendPropertyChanging();
					this._TSODHandlingFee = value;
					this.SendPropertyChanged("TSODHandlingFee");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODFreightFee", DbType="Money")]
		public System.Nullable<decimal> TSODFreightFee
		{
			get
			{
				return this._TSODFreightFee;
			}
			set
			{
				if ((this._TSODFreightFee != value))
				{
					this.SendPropertyChanging();
					this._TSODFreightFee = value;
					this.SendPropertyChanged("TSODFreightFee");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODInsurance", DbType="Money")]
		public System.Nullable<decimal> TSODInsurance
		{
			get
			{
				return this._TSODInsurance;
			}
			set
			{
				if ((this._TSODInsurance != value))
				{
					this.SendPropertyChanging();
					this._TSODInsurance = value;
					this.SendPropertyChanged("TSODInsurance");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTransportDesc", DbType="Money")]
		public System.Nullable<decimal> TSODTransportDesc
		{
			get
			{
				return this._TSODTransportDesc;
			}
			set
			{
				if ((this._TSODTransportDesc != value))
				{
					this.SendPropertyChanging();
					this._TSODTransportDesc = value;
					this.SendPropertyChanged("TSODTransportDesc");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDuty", DbType="Money")]
		public System.Nullable<decimal> TSODDuty
		{
			get
			{
				return this._TSODDuty;
			}
			set
			{
				if ((this._TSODDuty != value))
				{
					this.SendPropertyChanging();
					this._TSODDuty = value;
					this.SendPropertyChanged("TSODDuty");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODShipBy", DbType="NVarChar(255)")]
		public string TSODShipBy
		{
			get
			{
				return this._TSODShipBy;
			}
			set
			{
				if ((this._TSODShipBy != value))
				{
					this.SendPropertyChanging();
					this._TSODShipBy = value;
					this.SendPropertyChanged("TSODShipBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCountryOrigin", DbType="NVarChar(50)")]
		public string TSODCountryOrigin
		{
			get
			{
				return this._TSODCountryOrigin;
			}
			set
			{
				if ((this._TSODCountryOrigin != value))
				{
					this.SendPropertyChanging();
					this._TSODCountryOrigin = value;
					this.SendPropertyChanged("TSODCountryOrigin");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDestination", DbType="NVarChar(255)")]
		public string TSODDestination
		{
			get
			{
				return this._TSODDestination;
			}
			set
			{
				if ((this._TSODDestination != value))
				{
					this.SendPropertyChanging();
					this._TSODDestination = value;
					this.SendPropertyChanged("TSODDestination");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCondition", DbType="NVarChar(100)")]
		public string TSODCondition
		{
			get
			{
				return this._TSODCondition;
			}
			set
			{
				if ((this._TSODCondition != value))
				{
					this.SendPropertyChanging();
					this._TSODCondition = value;
					this.SendPropertyChanged("TSODCondition");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODConditionDay", DbType="SmallInt")]
		public System.Nullable<short> TSODConditionDay
		{
			get
			{
				return this._TSODConditionDay;
			}
			set
			{
				if ((this._TSODConditionDay != value))
				{
					this.SendPropertyChanging();
					this._TSODConditionDay = value;
					this.SendPropertyChanged("TSODConditionDay");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCondition1", DbType="Real")]
		public System.Nullable<float> TSODCondition1
		{
			get
			{
				return this._TSODCondition1;
			}
			set
			{
				if ((this._TSODCondition1 != value))
				{
					this.SendPropertyChanging();
					this._TSODCondition1 = value;
					this.SendPropertyChanged("TSODCondition1");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODConditionDay1", DbType="SmallInt")]
		public System.Nullable<short> TSODConditionDay1
		{
			get
			{
				return this._TSODConditionDay1;
			}
			set
			{
				if ((this._TSODConditionDay1 != value))
				{
					this.SendPropertyChanging();
					this._TSODConditionDay1 = value;
					this.SendPropertyChanged("TSODConditionDay1");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODPaymentNote", DbType="NVarChar(200)")]
		public string TSODPaymentNote
		{
			get
			{
				return this._TSODPaymentNote;
			}
			set
			{
				if ((this._TSODPaymentNote != value))
				{
					this.SendPropertyChanging();
					this._TSODPaymentNote = value;
					this.SendPropertyChanged("TSODPaymentNote");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODStatementNote", DbType="NVarChar(200)")]
		public string TSODStatementNote
		{
			get
			{
				return this._TSODStatementNote;
			}
			set
			{
				if ((this._TSODStatementNote != value))
				{
					this.SendPropertyChanging();
					this._TSODStatementNote = value;
					this.SendPropertyChanged("TSODStatementNote");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDeliveryNote", DbType="NVarChar(200)")]
		public string TSODDeliveryNote
		{
			get
			{
				return this._TSODDeliveryNote;
			}
			set
			{
				if ((this._TSODDeliveryNote != value))
				{
					this.SendPropertyChanging();
					this._TSODDeliveryNote = value;
					this.SendPropertyChanged("TSODDeliveryNote");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODPackingNote", DbType="NVarChar(200)")]
		public string TSODPackingNote
		{
			get
			{
				return this._TSODPackingNote;
			}
			set
			{
				if ((this._TSODPackingNote != value))
				{
					this.SendPropertyChanging();
					this._TSODPackingNote = value;
					this.SendPropertyChanged("TSODPackingNote");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDayAvailable", DbType="SmallInt")]
		public System.Nullable<short> TSODDayAvailable
		{
			get
			{
				return this._TSODDayAvailable;
			}
			set
			{
				if ((this._TSODDayAvailable != value))
				{
					this.SendPropertyChanging();
					this._TSODDayAvailable = value;
					this.SendPropertyChanged("TSODDayAvailable");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDescription", DbType="NVarChar(1000)")]
		public string TSODDescription
		{
			get
			{
				return this._TSODDescription;
			}
			set
			{
				if ((this._TSODDescription != value))
				{
					this.SendPropertyChanging();
					this._TSODDescription = value;
					this.SendPropertyChanged("TSODDescription");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCustom1", DbType="NVarChar(30)")]
		public string TSODCustom1
		{
			get
			{
				return this._TSODCustom1;
			}
			set
			{
				if ((this._TSODCustom1 != value))
				{
					this.SendPropertyChanging();
					this._TSODCustom1 = value;
					this.SendPropertyChanged("TSODCustom1");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCustom2", DbType="NVarChar(30)")]
		public string TSODCustom2
		{
			get
			{
				return this._TSODCustom2;
			}
			set
			{
				if ((this._TSODCustom2 != value))
				{
					this.SendPropertyChanging();
					this._TSODCustom2 = value;
					this.SendPropertyChanged("TSODCustom2");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCustom3", DbType="NVarChar(30)")]
		public string TSODCustom3
		{
			get
			{
				return this._TSODCustom3;
			}
			set
			{
				if ((this._TSODCustom3 != value))
				{
					this.SendPropertyChanging();
					this._TSODCustom3 = value;
					this.SendPropertyChanged("TSODCustom3");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCustom4", DbType="NVarChar(255)")]
		public string TSODCustom4
		{
			get
			{
				return this._TSODCustom4;
			}
			set
			{
				if ((this._TSODCustom4 != value))
				{
					this.SendPropertyChanging();
					this._TSODCustom4 = value;
					this.SendPropertyChanged("TSODCustom4");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCustom5", DbType="NVarChar(255)")]
		public string TSODCustom5
		{
			get
			{
				return this._TSODCustom5;
			}
			set
			{
				if ((this._TSODCustom5 != value))
				{
					this.SendPropertyChanging();
					this._TSODCustom5 = value;
					this.SendPropertyChanged("TSODCustom5");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODInvoiceStatus", DbType="SmallInt")]
		public System.Nullable<short> TSODInvoiceStatus
		{
			get
			{
				return this._TSODInvoiceStatus;
			}
			set
			{
				if ((this._TSODInvoiceStatus != value))
				{
					this.SendPropertyChanging();
					this._TSODInvoiceStatus = value;
					this.SendPropertyChanged("TSODInvoiceStatus");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODVerifyStatus", DbType="SmallInt")]
		public System.Nullable<short> TSODVerifyStatus
		{
			get
			{
				return this._TSODVerifyStatus;
			}
			set
			{
				if ((this._TSODVerifyStatus != value))
				{
					this.SendPropertyChanging();
					this._TSODVerifyStatus = value;
					this.SendPropertyChanged("TSODVerifyStatus");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTSOTCode", DbType="NVarChar(50)")]
		public string TSODTSOTCode
		{
			get
			{
				return this._TSODTSOTCode;
			}
			set
			{
				if ((this._TSODTSOTCode != value))
				{
					this.SendPropertyChanging();
					this._TSODTSOTCode = value;
					this.SendPropertyChanged("TSODTSOTCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDeliveryStatus", DbType="SmallInt")]
		public System.Nullable<short> TSODDeliveryStatus
		{
			get
			{
				return this._TSODDeliveryStatus;
			}
			set
			{
				if ((this._TSODDeliveryStatus != value))
				{
					this.SendPropertyChanging();
					this._TSODDeliveryStatus = value;
					this.SendPropertyChanged("TSODDeliveryStatus");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODFinishDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODFinishDate
		{
			get
			{
				return this._TSODFinishDate;
			}
			set
			{
				if ((this._TSODFinishDate != value))
				{
					this.SendPropertyChanging();
					this._TSODFinishDate = value;
					this.SendPropertyChanged("TSODFinishDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCreateCode", DbType="NVarChar(30)")]
		public string TSODCreateCode
		{
			get
			{
				return this._TSODCreateCode;
			}
			set
			{
				if ((this._TSODCreateCode != value))
				{
					this.SendPropertyChanging();
					this._TSODCreateCode = value;
					this.SendPropertyChanged("TSODCreateCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCreateBy", DbType="NVarChar(140)")]
		public string TSODCreateBy
		{
			get
			{
				return this._TSODCreateBy;
			}
			set
			{
				if ((this._TSODCreateBy != value))
				{
					this.SendPropertyChanging();
					this._TSODCreateBy = value;
					this.SendPropertyChanged("TSODCreateBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCreateDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODCreateDate
		{
			get
			{
				return this._TSODCreateDate;
			}
			set
			{
				if ((this._TSODCreateDate != value))
				{
					this.SendPropertyChanging();
					this._TSODCreateDate = value;
					this.SendPropertyChanged("TSODCreateDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODEditCode", DbType="NVarChar(30)")]
		public string TSODEditCode
		{
			get
			{
				return this._TSODEditCode;
			}
			set
			{
				if ((this._TSODEditCode != value))
				{
					this.SendPropertyChanging();
					this._TSODEditCode = value;
					this.SendPropertyChanged("TSODEditCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODEditBy", DbType="NVarChar(140)")]
		public string TSODEditBy
		{
			get
			{
				return this._TSODEditBy;
			}
			set
			{
				if ((this._TSODEditBy != value))
				{
					this.SendPropertyChanging();
					this._TSODEditBy = value;
					this.SendPropertyChanged("TSODEditBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODEditDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODEditDate
		{
			get
			{
				return this._TSODEditDate;
			}
			set
			{
				if ((this._TSODEditDate != value))
				{
					this.SendPropertyChanging();
					this._TSODEditDate = value;
					this.SendPropertyChanged("TSODEditDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODConfirmStatus", DbType="SmallInt")]
		public System.Nullable<short> TSODConfirmStatus
		{
			get
			{
				return this._TSODConfirmStatus;
			}
			set
			{
				if ((this._TSODConfirmStatus != value))
				{
					this.SendPropertyChanging();
					this._TSODConfirmStatus = value;
					this.SendPropertyChanged("TSODConfirmStatus");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODConfirmBy", DbType="NVarChar(140)")]
		public string TSODConfirmBy
		{
			get
			{
				return this._TSODConfirmBy;
			}
			set
			{
				if ((this._TSODConfirmBy != value))
				{
					this.SendPropertyChanging();
					this._TSODConfirmBy = value;
					this.SendPropertyChanged("TSODConfirmBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODConfirmDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODConfirmDate
		{
			get
			{
				return this._TSODConfirmDate;
			}
			set
			{
				if ((this._TSODConfirmDate != value))
				{
					this.SendPropertyChanging();
					this._TSODConfirmDate = value;
					this.SendPropertyChanged("TSODConfirmDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODApproveStatus", DbType="SmallInt")]
		public System.Nullable<short> TSODApproveStatus
		{
			get
			{
				return this._TSODApproveStatus;
			}
			set
			{
				if ((this._TSODApproveStatus != value))
				{
					this.SendPropertyChanging();
					this._TSODApproveStatus = value;
					this.SendPropertyChanged("TSODApproveStatus");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODApproveBy", DbType="NVarChar(140)")]
		public string TSODApproveBy
		{
			get
			{
				return this._TSODApproveBy;
			}
			set
			{
				if ((this._TSODApproveBy != value))
				{
					this.SendPropertyChanging();
					this._TSODApproveBy = value;
					this.SendPropertyChanged("TSODApproveBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODApproveDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODApproveDate
		{
			get
			{
				return this._TSODApproveDate;
			}
			set
			{
				if ((this._TSODApproveDate != value))
				{
					this.SendPropertyChanging();
					this._TSODApproveDate = value;
					this.SendPropertyChanged("TSODApproveDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODApproveNote", DbType="NVarChar(80)")]
		public string TSODApproveNote
		{
			get
			{
				return this._TSODApproveNote;
			}
			set
			{
				if ((this._TSODApproveNote != value))
				{
					this.SendPropertyChanging();
					this._TSODApproveNote = value;
					this.SendPropertyChanged("TSODApproveNote");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODRevision", DbType="SmallInt")]
		public System.Nullable<short> TSODRevision
		{
			get
			{
				return this._TSODRevision;
			}
			set
			{
				if ((this._TSODRevision != value))
				{
					this.SendPropertyChanging();
					this._TSODRevision = value;
					this.SendPropertyChanged("TSODRevision");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODReviseBy", DbType="NVarChar(140)")]
		public string TSODReviseBy
		{
			get
			{
				return this._TSODReviseBy;
			}
			set
			{
				if ((this._TSODReviseBy != value))
				{
					this.SendPropertyChanging();
					this._TSODReviseBy = value;
					this.SendPropertyChanged("TSODReviseBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCancelStatus", DbType="SmallInt")]
		public System.Nullable<short> TSODCancelStatus
		{
			get
			{
				return this._TSODCancelStatus;
			}
			set
			{
				if ((this._TSODCancelStatus != value))
				{
					this.SendPropertyChanging();
					this._TSODCancelStatus = value;
					this.SendPropertyChanged("TSODCancelStatus");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCancelNo", DbType="NVarChar(30)")]
		public string TSODCancelNo
		{
			get
			{
				return this._TSODCancelNo;
			}
			set
			{
				if ((this._TSODCancelNo != value))
				{
					this.SendPropertyChanging();
					this._TSODCancelNo = value;
					this.SendPropertyChanged("TSODCancelNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCancelBy", DbType="NVarChar(140)")]
		public string TSODCancelBy
		{
			get
			{
				return this._TSODCancelBy;
			}
			set
			{
				if ((this._TSODCancelBy != value))
				{
					this.SendPropertyChanging();
					this._TSODCancelBy = value;
					this.SendPropertyChanged("TSODCancelBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCancelDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODCancelDate
		{
			get
			{
				return this._TSODCancelDate;
			}
			set
			{
				if ((this._TSODCancelDate != value))
				{
					this.SendPropertyChanging();
					this._TSODCancelDate = value;
					this.SendPropertyChanged("TSODCancelDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCancelNote", DbType="NVarChar(80)")]
		public string TSODCancelNote
		{
			get
			{
				return this._TSODCancelNote;
			}
			set
			{
				if ((this._TSODCancelNote != value))
				{
					this.SendPropertyChanging();
					this._TSODCancelNote = value;
					this.SendPropertyChanged("TSODCancelNote");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODFlag1", DbType="SmallInt")]
		public System.Nullable<short> TSODFlag1
		{
			get
			{
				return this._TSODFlag1;
			}
			set
			{
				if ((this._TSODFlag1 != value))
				{
					this.SendPropertyChanging();
					this._TSODFlag1 = value;
					this.SendPropertyChanged("TSODFlag1");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODFlag2", DbType="SmallInt")]
		public System.Nullable<short> TSODFlag2
		{
			get
			{
				return this._TSODFlag2;
			}
			set
			{
				if ((this._TSODFlag2 != value))
				{
					this.SendPropertyChanging();
					this._TSODFlag2 = value;
					this.SendPropertyChanged("TSODFlag2");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODFlag3", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODFlag3
		{
			get
			{
				return this._TSODFlag3;
			}
			set
			{
				if ((this._TSODFlag3 != value))
				{
					this.SendPropertyChanging();
					this._TSODFlag3 = value;
					this.SendPropertyChanged("TSODFlag3");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODPMCostTotal", DbType="Money")]
		public System.Nullable<decimal> TSODPMCostTotal
		{
			get
			{
				return this._TSODPMCostTotal;
			}
			set
			{
				if ((this._TSODPMCostTotal != value))
				{
					this.SendPropertyChanging();
					this._TSODPMCostTotal = value;
					this.SendPropertyChanged("TSODPMCostTotal");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTOTNLn", DbType="Int")]
		public System.Nullable<int> TSODTOTNLn
		{
			get
			{
				return this._TSODTOTNLn;
			}
			set
			{
				if ((this._TSODTOTNLn != value))
				{
					this.SendPropertyChanging();
					this._TSODTOTNLn = value;
					this.SendPropertyChanged("TSODTOTNLn");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTime", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODTime
		{
			get
			{
				return this._TSODTime;
			}
			set
			{
				if ((this._TSODTime != value))
				{
					this.SendPropertyChanging();
					this._TSODTime = value;
					this.SendPropertyChanged("TSODTime");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODDeliveryTime", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODDeliveryTime
		{
			get
			{
				return this._TSODDeliveryTime;
			}
			set
			{
				if ((this._TSODDeliveryTime != value))
				{
					this.SendPropertyChanging();
					this._TSODDeliveryTime = value;
					this.SendPropertyChanged("TSODDeliveryTime");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODStartDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODStartDate
		{
			get
			{
				return this._TSODStartDate;
			}
			set
			{
				if ((this._TSODStartDate != value))
				{
					this.SendPropertyChanging();
					this._TSODStartDate = value;
					this.SendPropertyChanged("TSODStartDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODLoadingDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODLoadingDate
		{
			get
			{
				return this._TSODLoadingDate;
			}
			set
			{
				if ((this._TSODLoadingDate != value))
				{
					this.SendPropertyChanging();
					this._TSODLoadingDate = value;
					this.SendPropertyChanged("TSODLoadingDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODStartAgingDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSODStartAgingDate
		{
			get
			{
				return this._TSODStartAgingDate;
			}
			set
			{
				if ((this._TSODStartAgingDate != value))
				{
					this.SendPropertyChanging();
					this._TSODStartAgingDate = value;
					this.SendPropertyChanged("TSODStartAgingDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODArrears", DbType="Money")]
		public System.Nullable<decimal> TSODArrears
		{
			get
			{
				return this._TSODArrears;
			}
			set
			{
				if ((this._TSODArrears != value))
				{
					this.SendPropertyChanging();
					this._TSODArrears = value;
					this.SendPropertyChanged("TSODArrears");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODNote", DbType="NVarChar(1000)")]
		public string TSODNote
		{
			get
			{
				return this._TSODNote;
			}
			set
			{
				if ((this._TSODNote != value))
				{
					this.SendPropertyChanging();
					this._TSODNote = value;
					this.SendPropertyChanged("TSODNote");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTAPNCode", DbType="NVarChar(30)")]
		public string TSODTAPNCode
		{
			get
			{
				return this._TSODTAPNCode;
			}
			set
			{
				if ((this._TSODTAPNCode != value))
				{
					this.SendPropertyChanging();
					this._TSODTAPNCode = value;
					this.SendPropertyChanged("TSODTAPNCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCheckPoint", DbType="NVarChar(30)")]
		public string TSODCheckPoint
		{
			get
			{
				return this._TSODCheckPoint;
			}
			set
			{
				if ((this._TSODCheckPoint != value))
				{
					this.SendPropertyChanging();
					this._TSODCheckPoint = value;
					this.SendPropertyChanged("TSODCheckPoint");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODCreditUseTotal", DbType="Money")]
		public System.Nullable<decimal> TSODCreditUseTotal
		{
			get
			{
				return this._TSODCreditUseTotal;
			}
			set
			{
				if ((this._TSODCreditUseTotal != value))
				{
					this.SendPropertyChanging();
					this._TSODCreditUseTotal = value;
					this.SendPropertyChanged("TSODCreditUseTotal");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODRefNo2", DbType="NVarChar(30)")]
		public string TSODRefNo2
		{
			get
			{
				return this._TSODRefNo2;
			}
			set
			{
				if ((this._TSODRefNo2 != value))
				{
					this.SendPropertyChanging();
					this._TSODRefNo2 = value;
					this.SendPropertyChanged("TSODRefNo2");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODTARWCode", DbType="NVarChar(30)")]
		public string TSODTARWCode
		{
			get
			{
				return this._TSODTARWCode;
			}
			set
			{
				if ((this._TSODTARWCode != value))
				{
					this.SendPropertyChanging();
					this._TSODTARWCode = value;
					this.SendPropertyChanged("TSODTARWCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSODBalanceFlag", DbType="SmallInt")]
		public System.Nullable<short> TSODBalanceFlag
		{
			get
			{
				return this._TSODBalanceFlag;
			}
			set
			{
				if ((this._TSODBalanceFlag != value))
				{
					this.SendPropertyChanging();
					this._TSODBalanceFlag = value;
					this.SendPropertyChanged("TSODBalanceFlag");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.AssociationAttribute(Name="VS4TSO_VS4TSOMB", Storage="_VS4TSOMBs", ThisKey="TSODNo", OtherKey="TSOBTSODNo")]
		public EntitySet<VS4TSOMB> VS4TSOMBs
		{
			get
			{
				return this._VS4TSOMBs;
			}
			set
			{
				this._VS4TSOMBs.Assign(value);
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
		
		private void attach_VS4TSOMBs(VS4TSOMB entity)
		{
			this.SendPropertyChanging();
			entity.VS4TSO = this;
		}
		
		private void detach_VS4TSOMBs(VS4TSOMB entity)
		{
			this.SendPropertyChanging();
			entity.VS4TSO = null;
		}
	}
}
#pragma warning restore 1591
