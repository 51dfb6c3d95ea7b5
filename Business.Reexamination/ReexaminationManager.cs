/*
 * A singleton service that reads and writes unitage notification headers and details, and
 * reexamination requests, through DAOs from ReexaminationDAOFactory. Each public method opens its
 * own connection and closes it in a finally block, so calls share no connection or transaction.
 * Reads are scoped to the office number of the logged-in office. Writes run inside one transaction
 * that is committed only after every DAO call succeeds. DAOException is rethrown as is, while any
 * other exception is logged and wrapped in a BusinessException carrying the EKB001 UI message.
 */
using System;
using System.Collections;
using System.Data;
using Business;
using DAO;
using Util.Logger;
using Util.Resource;
using Business.Ledger.MOffice;
using Business.Ledger.MOffice.TO;
using Business.Reexamination.DAO;
using Business.Reexamination.TO;

namespace Business.Reexamination {
	/// <summary>
	/// Keeps no per-call state, so the single instance can be handed to any caller through
	/// GetInstance.
	/// </summary>
	public class ReexaminationManager {

		/// <summary>
		/// シングルトン
		/// </summary>
		private static ReexaminationManager singleton = new ReexaminationManager();

		/// <summary>
		/// インスタンスを返す。
		/// </summary>
		public static ReexaminationManager GetInstance()
		{
			return singleton;
		}

		/// <summary>
		/// コンストラクタ
		/// </summary>
		private ReexaminationManager()
		{
		}

		/// <summary>
		/// 県提出通知分査定予定年月の一覧を返す。<br>
		/// 実際にテーブルで検索する。
		/// </summary>
		/// <returns>配列</returns>
		public IList GetExaminationYMs() {
			// The connection is opened outside the try, so a failure while opening it reaches the
			// caller unwrapped and is not logged.
			IDbConnection conn = ConnectionFactory.GetOpenConnection();
			try {
				// Lists every header of the login office, with no year-month filter, unlike
				// GetUnitageNotificationHeaders.
				Office office = OfficeLedger.GetInstance().GetLoginOffice();
				return ReexaminationDAOFactory.GetUnitageNotificationDAO().FindUnitageNotificationHeaders(ref conn, office.GetOfficeNo());
			}
			catch(DAOException e) {
				// Data-layer errors pass through unchanged, so callers can tell them apart from
				// the wrapped BusinessException.
				throw e;
			}
			catch(System.Exception e) {
				LogUtil.WriteLog(e, null);
				// Nothing but the exception itself is logged here. The caller then gets the EKB001
				// message, with the original exception kept as the inner exception.
				throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e);
			}
			finally {
				// Runs on both the return path and the throw path, so the connection is closed
				// even after a successful read.
				if (conn != null) {
					conn.Close();
				}
			}
		}

		/// <summary>
		/// 県提出通知分ファイルInに取込んだファイルを登録する。
		/// </summary>
		/// <param name="unitageNotificationHeader">unitageNotificationHeader</param>
		public void RegistUnitageNotificationHeader(UnitageNotificationHeader unitageNotificationHeader) {
			IDbConnection conn = ConnectionFactory.GetOpenConnection();
			IDbTransaction tran = null;
			try {
				tran = conn.BeginTransaction();

				IUnitageNotificationDAO dao = ReexaminationDAOFactory.GetUnitageNotificationDAO();
				// The delete runs before the insert so that re-importing a header replaces the
				// stored row instead of adding a second one. Because both calls share the
				// transaction, a failed insert rolls the delete back as well.
				dao.DeleteUnitageNotificationHeader(ref tran, unitageNotificationHeader);
				dao.InsertUnitageNotificationHeader(ref tran, unitageNotificationHeader);

				tran.Commit();
			}
			catch(DAOException e) {
				tran.Rollback();
				throw e;
			}
			catch(System.Exception e) {
				// tran is null when BeginTransaction itself threw: there is nothing to roll back.
				if (tran != null) {
					tran.Rollback();
				}
				// The header being registered is logged alongside the exception.
				LogUtil.WriteLog(e, unitageNotificationHeader);
				throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e);
			}
			finally {
				if (conn != null) {
					conn.Close();
				}
			}
		}

		/// <summary>
		/// 県提出通知分ファイルに取込んだファイルを登録する。
		/// </summary>
		/// <param name="unitageNotificationDetail">unitageNotificationDetail</param>
		public void RegistUnitageNotificationDetail(IList unitageNotificationDetail) {
			IDbConnection conn = ConnectionFactory.GetOpenConnection();
			IDbTransaction tran = null;
			try {
				tran = conn.BeginTransaction();

				IUnitageNotificationDAO dao = ReexaminationDAOFactory.GetUnitageNotificationDAO();

				// 重複明細を削除
				dao.DeleteUnitageNotificationDetails(ref tran, unitageNotificationDetail);

				// 明細を登録
				for (int i = 0 ; i < unitageNotificationDetail.Count ; i++) {
					dao.InsertUnitageNotificationDetail(ref tran, (UnitageNotificationDetail)unitageNotificationDetail[i]);
				}

				// Reached only after every detail has been inserted, so the import is stored in
				// full or not at all.
				tran.Commit();
			}
			catch(DAOException e) {
				tran.Rollback();
				throw e;
			}
			catch(System.Exception e) {
				if (tran != null) {
					tran.Rollback();
				}
				LogUtil.WriteLog(e, unitageNotificationDetail);
				throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e);
			}
			finally {
				if (conn != null) {
					conn.Close();
				}
			}
		}

		/// <summary>
		/// 指定された県提出通知分査定予定年月のリストを返す。
		/// </summary>
		/// <param name="examinationYM">査定予定年月</param>
		/// <returns>unitageNotificationHeaders</returns>
		public IList GetUnitageNotificationHeaders(string examinationYM) {
			IDbConnection conn = ConnectionFactory.GetOpenConnection();
			try {
				Office office = OfficeLedger.GetInstance().GetLoginOffice();
				// The same DAO method as in GetExaminationYMs, with examinationYM added to narrow
				// the headers to one year-month.
				return ReexaminationDAOFactory.GetUnitageNotificationDAO().FindUnitageNotificationHeaders(ref conn, office.GetOfficeNo(), examinationYM);
			}
			catch(DAOException e) {
				throw e;
			}
			catch(System.Exception e) {
				LogUtil.WriteLog(e, null);
				throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e);
			}
			finally {
				if (conn != null) {
					conn.Close();
				}
			}
		}

		/// <summary>
		/// 指定された県提出通知分査定予定年月の県提出通知分のリストを返す。
		/// </summary>
		/// <param name="targetYM">査定予定年月</param>
		/// <param name="fileName">ファイル名</param>
		/// <returns>unitageNotificationDetails</returns>
		public IList GetUnitageNotifications(string targetYM, string fileName) {
			IDbConnection conn = ConnectionFactory.GetOpenConnection();
			try {
				Office office = OfficeLedger.GetInstance().GetLoginOffice();
				// Details are narrowed by office, target year-month and file name together.
				return ReexaminationDAOFactory.GetUnitageNotificationDAO().FindUnitageNotificationDetails(ref conn, office.GetOfficeNo(), targetYM, fileName);
			}
			catch(DAOException e) {
				throw e;
			}
			catch(System.Exception e) {
				LogUtil.WriteLog(e, null);
				throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e);
			}
			finally {
				if (conn != null) {
					conn.Close();
				}
			}
		}

		/// <summary>
		/// 再審査の依頼を返す。
		/// </summary>
		/// <returns>reexaminations</returns>
		public IList GetReexaminations() {
			IDbConnection conn = ConnectionFactory.GetOpenConnection();
			try {
				string officeCode = OfficeLedger.GetInstance().GetLoginOffice().GetOfficeNo();
				// Reads the requests for the login office only, through the reexamination DAO
				// instead of the notification DAO.
				return ReexaminationDAOFactory.GetReexaminationDAO().FindReexaminations(ref conn, officeCode);
			}
			catch(DAOException e) {
				throw e;
			}
			catch(System.Exception e) {
				LogUtil.WriteLog(e, null);
				throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e);
			}
			finally {
				if (conn != null) {
					conn.Close();
				}
			}
		}

		/// <summary>
		/// 再審査を登録する。
		/// </summary>
		/// <param name="reexamination">再審査</param>
		public void RegistReexamination(ReexaminationRequest reexamination) {
			IDbConnection conn = ConnectionFactory.GetOpenConnection();
			IDbTransaction tran = null;
			try {
				tran = conn.BeginTransaction();

				// A single insert, wrapped in a transaction so that a failure rolls it back before
				// the connection closes.
				ReexaminationDAOFactory.GetReexaminationDAO().InsertReexamination(ref tran, reexamination);

				tran.Commit();
			}
			catch(DAOException e) {
				tran.Rollback();
				throw e;
			}
			catch(System.Exception e) {
				if (tran != null) {
					tran.Rollback();
				}
				LogUtil.WriteLog(e, reexamination);
				throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e);
			}
			finally {
				if (conn != null) {
					conn.Close();
				}
			}
		}

		/// <summary>
		/// 再審査を削除する。
		/// </summary>
		/// <param name="reexamination">再審査</param>
		public void RemoveReexamination(ReexaminationRequest reexamination) {
			IDbConnection conn = ConnectionFactory.GetOpenConnection();
			IDbTransaction tran = null;
			try {
				tran = conn.BeginTransaction();

				// A single delete of the given request, handled the same way as
				// RegistReexamination.
				ReexaminationDAOFactory.GetReexaminationDAO().DeleteReexamination(ref tran, reexamination);

				tran.Commit();
			}
			catch(DAOException e) {
				tran.Rollback();
				throw e;
			}
			catch(System.Exception e) {
				if (tran != null) {
					tran.Rollback();
				}
				LogUtil.WriteLog(e, reexamination);
				throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e);
			}
			finally {
				if (conn != null) {
					conn.Close();
				}
			}
		}

	}
}
