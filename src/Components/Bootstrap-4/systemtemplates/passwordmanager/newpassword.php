<?php if (!empty($data['current'])) { include 'app/views/partials/passwordmanager/accountlinks.php'; } ?>
<div class="container py-4">
	<div class="row justify-content-center">
		<div class="col-md-6 col-lg-5">
			<div class="card card-body">
				<h4 class="mb-3"><?php echo Html::escape($this->page_title); ?></h4>
				<?php echo Html::page_errors($this); ?>
				<form method="post" action="<?php print_link($data['action']); ?>">
					<input type="hidden" name="csrf_token" value="<?php echo Csrf::token(); ?>">
					<?php if (!empty($data['current'])) { ?>
					<div class="form-group">
						<label for="current-password">Current password</label>
						<input type="password" id="current-password" name="current_password" class="form-control" required>
					</div>
					<?php } ?>
					<div class="form-group">
						<label for="new-password">New password</label>
						<input type="password" id="new-password" name="password" class="form-control" required>
					</div>
					<div class="form-group">
						<label for="confirm-password">New password (again)</label>
						<input type="password" id="confirm-password" name="password_confirm" class="form-control" required>
					</div>
					<button type="submit" class="btn btn-primary btn-block">Save</button>
				</form>
			</div>
		</div>
	</div>
</div>
