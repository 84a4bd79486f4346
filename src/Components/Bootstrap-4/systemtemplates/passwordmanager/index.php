<div class="container py-4">
	<div class="row justify-content-center">
		<div class="col-md-6 col-lg-5">
			<div class="card card-body">
				<h4 class="mb-3">Forgot Password</h4>
				<?php echo Html::page_errors($this); ?>
				<?php if (!empty($data['sent'])) { ?>
				<div class="alert alert-success">If this email address belongs to an account, a link to choose a new password has been sent to it.</div>
				<?php } else { ?>
				<form method="post" action="<?php print_link('passwordmanager'); ?>">
					<input type="hidden" name="csrf_token" value="<?php echo Csrf::token(); ?>">
					<div class="form-group">
						<label for="reset-email">Your email address</label>
						<input type="email" id="reset-email" name="email" class="form-control" required>
					</div>
					<button type="submit" class="btn btn-primary btn-block">Send me a link</button>
				</form>
				<?php } ?>
				<a class="mt-3" href="<?php print_link('index/login'); ?>">Back to login</a>
			</div>
		</div>
	</div>
</div>
