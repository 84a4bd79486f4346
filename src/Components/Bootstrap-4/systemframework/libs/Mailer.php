<?php
/* E-mail: through the SMTP server of config.php when USE_SMTP is on (plain socket: EHLO, STARTTLS when
   offered, AUTH LOGIN when a user name is set, MAIL FROM, RCPT TO, DATA), else with PHP's mail(). */
class Mailer {
	/* Why the last send failed. */
	public static $error = '';

	/* $to: an address, several separated by commas, or an array of them. $body is HTML. */
	public static function send($to, $subject, $body) {
		self::$error = '';
		$list = array();
		foreach ((array)$to as $item) {
			foreach (explode(',', (string)$item) as $address) {
				$address = trim($address);
				if (filter_var($address, FILTER_VALIDATE_EMAIL)) {
					$list[] = $address;
				}
			}
		}
		if (empty($list) || !filter_var(DEFAULT_EMAIL, FILTER_VALIDATE_EMAIL)) {
			self::$error = 'no valid sender or recipient address';
			return false;
		}
		$headers = array(
			'Date: ' . date('r'),
			'From: ' . self::encode(DEFAULT_EMAIL_ACCOUNT_NAME !== '' ? DEFAULT_EMAIL_ACCOUNT_NAME : DEFAULT_EMAIL) . ' <' . DEFAULT_EMAIL . '>',
			'MIME-Version: 1.0',
			'Content-Type: text/html; charset=UTF-8',
			'Content-Transfer-Encoding: base64',
		);
		$subject = self::encode($subject);
		$body = chunk_split(base64_encode((string)$body));
		if (!USE_SMTP) {
			if (!mail(implode(', ', $list), $subject, $body, implode("\r\n", $headers))) {
				self::$error = 'mail() failed';
				return false;
			}
			return true;
		}
		$host = self::hostname();
		$message = implode("\r\n", array_merge($headers, array(
			'To: ' . implode(', ', $list),
			'Subject: ' . $subject,
			'Message-ID: <' . bin2hex(random_bytes(12)) . '@' . $host . '>',
		))) . "\r\n\r\n" . str_replace("\n", "\r\n", str_replace("\r\n", "\n", $body));
		$port = (int)SMTP_PORT > 0 ? (int)SMTP_PORT : 25;
		$socket = @stream_socket_client(($port == 465 ? 'ssl://' : 'tcp://') . SMTP_HOST . ':' . $port, $errno, $errstr, 20);
		if (!$socket) {
			self::$error = "cannot connect to " . SMTP_HOST . ":$port: $errstr";
			return false;
		}
		stream_set_timeout($socket, 20);
		try {
			self::command($socket, null, array(220));
			$features = self::command($socket, 'EHLO ' . $host, array(250));
			if ($port != 465 && preg_match('/^250[ -]STARTTLS/mi', $features)) {
				self::command($socket, 'STARTTLS', array(220));
				if (!stream_socket_enable_crypto($socket, true, STREAM_CRYPTO_METHOD_TLS_CLIENT)) {
					throw new Exception('TLS could not be started');
				}
				$features = self::command($socket, 'EHLO ' . $host, array(250));
			}
			/* A server that offers no AUTH (before STARTTLS, or a local relay) takes the mail without it. */
			if (SMTP_USERNAME !== '' && preg_match('/^250[ -]AUTH/mi', $features)) {
				self::command($socket, 'AUTH LOGIN', array(334));
				self::command($socket, base64_encode(SMTP_USERNAME), array(334));
				self::command($socket, base64_encode(SMTP_PASSWORD), array(235));
			}
			self::command($socket, 'MAIL FROM:<' . DEFAULT_EMAIL . '>', array(250));
			foreach ($list as $address) {
				self::command($socket, 'RCPT TO:<' . $address . '>', array(250, 251));
			}
			self::command($socket, 'DATA', array(354));
			/* Lines starting with a dot get a second one (RFC 5321 4.5.2); a lone dot ends the data. */
			self::command($socket, preg_replace('/^\./m', '..', $message) . "\r\n.", array(250));
			self::command($socket, 'QUIT', array(221));
		} catch (Exception $e) {
			self::$error = $e->getMessage();
			fclose($socket);
			return false;
		}
		fclose($socket);
		return true;
	}

	/* Sends one line (none for the greeting) and reads the reply; throws unless its code is one of $codes. */
	private static function command($socket, $line, $codes) {
		if ($line !== null) {
			fwrite($socket, $line . "\r\n");
		}
		$reply = '';
		while (($text = fgets($socket, 1024)) !== false) {
			$reply .= $text;
			if (strlen($text) < 4 || $text[3] != '-') {
				break;
			}
		}
		if (!in_array((int)substr($reply, 0, 3), $codes)) {
			throw new Exception('SMTP server replied: ' . trim($reply));
		}
		return $reply;
	}

	/* A header text: plain when it is printable ASCII, else UTF-8 base64 encoded. Line breaks are removed. */
	private static function encode($text) {
		$text = str_replace(array("\r", "\n"), ' ', (string)$text);
		return preg_match('/^[\x20-\x7E]*$/', $text) ? $text : '=?UTF-8?B?' . base64_encode($text) . '?=';
	}

	private static function hostname() {
		$name = isset($_SERVER['SERVER_NAME']) ? $_SERVER['SERVER_NAME'] : gethostname();
		return preg_match('/^[A-Za-z0-9.-]+$/', (string)$name) ? $name : 'localhost';
	}
}
