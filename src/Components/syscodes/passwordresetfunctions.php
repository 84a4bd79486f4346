/* Password pages: passwordmanager (forgotten password: a link by e-mail), passwordmanager/reset/<token> (new password from that link),
   passwordmanager/change (signed-in user). */
class PasswordmanagerController extends BaseController {
__softdeletestatement
	function index() {
		$this->page_title = 'Forgot Password';
		$sent = false;
		if (is_post_request()) {
			__csrfcheckstatment
			$email = trim((string)get_value('email', ''));
			$user = $email !== '' ? $this->find_user("__emailfield = ?", array($email)) : false;
			if ($user) {
				$token = time() . 'x' . bin2hex(random_bytes(16));
				$this->update_record('__tablename', array('password_reset_key' => hash('sha256', 'reset' . $token)), array('__useridfield = ?'), array($user['__useridfield']));
				$link = SITE_ADDR . 'passwordmanager/reset/' . $token;
				Mailer::send($user['__emailfield'], SITE_NAME . ': password reset', '<p>Open this link within a day to choose a new password:</p><p><a href="' . $link . '">' . $link . '</a></p>');
			}
			$sent = true;
		}
		$this->render_view('passwordmanager/index.php', array('sent' => $sent));
	}

	function reset($token = '') {
		$this->page_title = 'New Password';
		$user = (int)$token > time() - 86400 ? $this->find_user("password_reset_key = ?", array(hash('sha256', 'reset' . $token))) : false;
		if (!$user) {
			$this->set_page_error('This link is not valid or has expired: please ask for a new one');
			return $this->render_view('passwordmanager/index.php', array('sent' => false));
		}
		if (is_post_request() && $this->save_password($user)) {
			$this->set_flash_msg('Your password has been changed: you can sign in with it');
			$this->redirect('index/login');
		}
		$this->render_view('passwordmanager/newpassword.php', array('action' => 'passwordmanager/reset/' . $token, 'current' => false));
	}

	function change() {
		if (!user_login_status()) {
			$this->redirect('index/login?redirect=passwordmanager/change');
		}
		$this->page_title = 'Change Password';
		$user = $this->find_user("__useridfield = ?", array(get_active_user('__useridfield')));
		if (is_post_request() && $user) {
			if (!$this->check_password((string)get_value('current_password', ''), $user['__passwordfield'])) {
				$this->set_page_error('The current password is not correct');
			} elseif ($this->save_password($user)) {
				$this->set_flash_msg('Your password has been changed');
				$this->redirect('account');
			}
		}
		$this->render_view('passwordmanager/newpassword.php', array('action' => 'passwordmanager/change', 'current' => true));
	}

	/* Stores the posted new password, hashed as the register page does, with its new expiry date. */
	private function save_password($user) {
		$password = (string)get_value('password', '');
		if ($password === '' || $password !== get_value('password_confirm', '')) {
			$this->set_page_error('Please enter the new password twice, the same both times');
			return false;
		}
		$expire = strtotime('__passwordresetinterval');
		$this->update_record('__tablename', array('__passwordfield' => $this->hash_password($password), 'password_reset_key' => null, 'password_expire_date' => date('Y-m-d H:i:s', $expire ? $expire : strtotime('+3 months'))), array('__useridfield = ?'), array($user['__useridfield']));
		return true;
	}

	/* One account of __tablename (not soft-deleted). */
	private function find_user($where, $params) {
		if ($this->soft_delete_field != '') {
			$where = "($where) AND ({$this->soft_delete_field} IS NULL OR {$this->soft_delete_field} <> ?)";
			$params[] = $this->soft_delete_value;
		}
		return $this->query("SELECT * FROM __tablename WHERE $where", $params)->fetch();
	}
__passwordverifystatement
}
